''' <summary>
''' The key window, the loader and the dialogs of the licence check, against the API stand-in, which
''' refuses every key and trial.
''' </summary>
Public Class LicenceTests

    Private Const INVALID As String = "The key provided appears to be invalid"

    <Fact>
    Public Sub TypedKeyIsRefused()
        OnUI(
            Sub()
                FreshProgram()
                Clipboard.Clear()
                Dim window As New key
                window.Show()
                TypeInto(window.Part2, "type", "EFGH")
                TypeInto(window.Part3, "type", "IJKL")
                TypeInto(window.Part4, "type", "MNOP")
                TypeInto(window.Part5, "type", "QRST")
                ' Lower case is typed as upper case.
                TypeInto(window.Part1, "type", "abcd")
                Assert.Equal("ABCD", window.Part1.Text)
                ' One part still empty: Verify stays off.
                Assert.False(window.cmdVer.Enabled)
                TypeInto(window.Part6, "type", "UVWX")
                Assert.True(window.cmdVer.Enabled)

                Dim said = Answering(Sub() window.cmdVer.PerformClick(), Press("OK"))
                Assert.Contains(INVALID, said(0))
                Assert.Null(myAppSettings.getValue("key"))
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub PastedKeyFillsTheBoxesAndIsRefused()
        OnUI(
            Sub()
                FreshProgram()
                Clipboard.Clear()
                Dim window As New key
                window.Show()
                Application.DoEvents()
                Clipboard.SetText("Your key: ABCD-EFGH-IJKL-MNOP-QRST-UVWX")
                ' Pasted into the third box, the key still fills all six, one part each.
                TypeInto(window.Part3, "key", "ctrl+v")
                Assert.Equal({"ABCD", "EFGH", "IJKL", "MNOP", "QRST", "UVWX"}, {window.Part1.Text, window.Part2.Text, window.Part3.Text, window.Part4.Text, window.Part5.Text, window.Part6.Text})
                Assert.True(window.cmdVer.Enabled)

                Dim said = Answering(Sub() window.cmdVer.PerformClick(), Press("OK"))
                Assert.Contains(INVALID, said(0))
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ActivatedKeyWindowTakesTheKeyFromTheClipboard()
        OnUI(
            Sub()
                FreshProgram()
                Clipboard.Clear()
                Dim window As New key
                Dim activations As Integer = 0
                AddHandler window.Activated, Sub() activations += 1
                ' Activated by the window manager (the tests run with openbox), with nothing on the clipboard.
                window.Show()
                window.Activate()
                Assert.True(PumpUntil(Function() activations = 1, 5), "No activation of the key window went through.")
                Assert.Equal("", String.Concat(window.Part1.Text, window.Part2.Text, window.Part3.Text, window.Part4.Text, window.Part5.Text, window.Part6.Text))

                ' Back from the receipt with the key copied, a click on the window activates it again.
                Clipboard.SetText("Your key: ABCD-EFGH-IJKL-MNOP-QRST-UVWX")
                Dim receipt As New Form With {.StartPosition = FormStartPosition.Manual, .Bounds = New Drawing.Rectangle(0, 0, 200, 100)}
                receipt.Show()
                receipt.Activate()
                Assert.True(PumpUntil(Function() Form.ActiveForm Is receipt, 5))
                Dim seen As Integer = activations
                ClickOn(window.lblTopInstructions)
                Assert.True(PumpUntil(Function() activations > seen, 5), "The key window was not activated again.")
                Assert.Equal({"ABCD", "EFGH", "IJKL", "MNOP", "QRST", "UVWX"}, {window.Part1.Text, window.Part2.Text, window.Part3.Text, window.Part4.Text, window.Part5.Text, window.Part6.Text})
                receipt.Close()
                window.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub LoaderIsRefusedATrialAndEndsTheProgram()
        OnUI(
            Sub()
                FreshProgram()
                globals.appState = globals.ApplicationState.FIRST_RUN
                Dim window As New loader
                Dim said = Answering(
                    Sub()
                        window.Show()
                        Assert.True(PumpUntil(Function() window.IsDisposed))
                    End Sub, Press("OK"))
                Assert.Equal(Resources.GetString("LOCKED_TRIAL"), said(0))
                Assert.Null(myAppSettings.getValue("key"))
            End Sub)
    End Sub

    <Fact>
    Public Sub StoredKeyRefusedBringsBackTheKeyWindowAndClosingItEnds()
        OnUI(
            Sub()
                FreshProgram()
                myAPI.ProductKey = "ABCD-EFGH-IJKL-MNOP-QRST-UVWX"
                Dim window As New loader
                AppContext.MainForm = window
                window.Show()
                Assert.True(PumpUntil(Function() TypeOf AppContext.MainForm Is key))
                Assert.Equal(globals.ApplicationState.MUST_REG, globals.appState)

                ' Closed without a key, the key window brings the loader, which ends the program.
                AppContext.MainForm.Close()
                Assert.True(PumpUntil(Function() TypeOf AppContext.MainForm Is loader AndAlso AppContext.MainForm.IsDisposed))
            End Sub)
    End Sub

    <Fact>
    Public Sub BadKeyChangeKeyOpensTheKeyWindow()
        OnUI(
            Sub()
                FreshProgram()
                Dim window As New badkey
                AppContext.MainForm = window
                window.Show()
                window.cmdChange.PerformClick()
                Assert.IsType(Of key)(AppContext.MainForm)
                Assert.True(window.IsDisposed)
                AppContext.MainForm.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionErrorShowsTheErrorAndRetries()
        OnUI(
            Sub()
                FreshProgram()
                Dim api As New TestAPI(apiUrl:="http://127.0.0.1:1/")
                Dim errors As New List(Of String)
                Dim note As Action(Of Form) = Sub(window) errors.Add(CType(window, connectionError).lblErrorType.Text)
                Dim failure As Exception = Nothing
                Answering(
                    Sub()
                        Try
                            api.GetPage(api.Url, "cmd=auw")
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub,
                    Sub(window)
                        note(window)
                        Press("Retry")(window)
                    End Sub,
                    Sub(window)
                        note(window)
                        Press("Cancel")(window)
                    End Sub)
                ' Retry asked again, and the second error ended the wait.
                Assert.Equal(2, errors.Count)
                Assert.NotEqual("", errors(0))
                Assert.IsType(Of connectError)(failure)
            End Sub)
    End Sub

End Class
