''' <summary>
''' The rules under the jobs: reading the API's replies, the location, program and IP lists, and the
''' orderings.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub ParamFilterReadsANamedValueToTheLineEnd()
        Dim api As New TestAPI()
        Dim reply As String = "STATUS: 2" & vbLf & "PROXY:   127.0.0.11:3128" & vbLf & "SUBLOC: " & vbLf & "COUNTY: us"
        Assert.Equal("2", api.Filter("STATUS", reply))
        Assert.Equal("127.0.0.11:3128", api.Filter("PROXY", reply))
        Assert.Equal("", api.Filter("SUBLOC", reply))
        Assert.Equal("us", api.Filter("COUNTY", reply))
        Assert.Null(api.Filter("KEY", reply))
    End Sub

    <Fact>
    Public Sub GetPageRaisesWarningLinesAndLocationChanges()
        Dim locations As String = "LOCATIONS: us;ny;New York;1|us;tx;Texas;1|gb;ln;London;0" & vbLf
        Using server As New PageServer(
            "STATUS: 2" & vbLf & "WARNING: Your key expires soon" & vbLf & "Renew it today" & vbLf & vbLf & locations,
            "STATUS: 2" & vbLf & locations,
            "STATUS: 2" & vbLf & "WARNING: a warning without its empty line" & vbLf)
            Dim api As New TestAPI(apiUrl:=PageServer.URL)
            Dim warnings As New List(Of String)
            Dim updates As Integer = 0
            AddHandler api.onLogWarning, Sub(entry, lastEntry) warnings.Add(entry & If(lastEntry, " (last)", ""))
            AddHandler api.onUpdateLocations, Sub() updates += 1

            api.GetPage(api.Url, "cmd=loc")
            Assert.Equal({"Your key expires soon", "Renew it today (last)"}, warnings)
            Assert.Equal(1, updates)
            Assert.Equal(2, api.LocList.ListCountries().Count)
            ' The body is as long as announced, CR LF included.
            Assert.StartsWith("cmd=loc&ver=", server.Bodies(0))
            Assert.EndsWith("&year=2010" & vbCrLf, server.Bodies(0))

            ' The same locations again are no change.
            api.GetPage(api.Url, "cmd=loc")
            Assert.Equal(1, updates)

            warnings.Clear()
            api.GetPage(api.Url, "cmd=loc")
            Assert.Empty(warnings)
        End Using
    End Sub

    <Fact>
    Public Sub LocationListPublishesSubLocationsAndReportsKeyChanges()
        Dim list As New LocationList
        Assert.True(list.UpdateFromAPI("US;NY;New York;1|us;tx;Texas;0|gb;ln;London;1"))
        Dim countries = list.ListCountries().Cast(Of Country)().ToDictionary(Function(c) c.CountryCode)
        Assert.Equal({"gb", "us"}, countries.Keys.OrderBy(Function(k) k))
        ' One record of a country that isn't gold makes the country not gold.
        Assert.False(countries("us").Gold)
        Assert.True(countries("gb").Gold)
        ' Only a country with two or more records offers its sub-locations.
        Assert.Equal({"us.ny", "us.tx"}, list.ListSubLocations().Cast(Of SubLocation)().Select(Function(s) s.CountryCode).OrderBy(Function(k) k))

        ' Gold and names alone are no change; a country or sub-location gone is.
        Assert.False(list.UpdateFromAPI("us;ny;Manhattan;1|us;tx;Texas;1|gb;ln;London;0"))
        Assert.True(list.UpdateFromAPI("us;ny;New York;1|gb;ln;London;1"))
        Assert.Empty(list.ListSubLocations())

        Assert.Throws(Of IndexOutOfRangeException)(Function() list.UpdateFromAPI("us;ny"))
        Assert.Empty(list.ListCountries())
    End Sub

    <Fact>
    Public Sub ProgramListSavesAndLoadsTheEnabledPrograms()
        myAPI = New TestAPI()
        Dim programs As New ProgramList
        Assert.Equal("", programs.saveToString())
        ' Unknown and empty IDs are skipped.
        programs.loadFromString("chat1;nosuch;;mail2;")
        Assert.Equal({"examplechat.exe", "samplenews.exe"}, programs.listExtraApps().Cast(Of String)().OrderBy(Function(e) e))
        Dim saved As String = programs.saveToString()
        Assert.EndsWith(";", saved)
        Assert.Equal({"", "chat1", "mail2"}, saved.Split(";"c).OrderBy(Function(e) e))

        Dim again As New ProgramList
        again.loadFromString(saved)
        Assert.Equal(programs.listExtraApps().Cast(Of String)().OrderBy(Function(e) e), again.listExtraApps().Cast(Of String)().OrderBy(Function(e) e))
    End Sub

    <Fact>
    Public Sub IPListDropsDuplicatesAndRoundTrips()
        Dim ips As New IPList
        Assert.Equal({CStr(Nothing)}, ips.listIPS())
        Assert.Equal("", ips.saveToString())
        ips.addIP("127.0.0.11:3128")
        ips.addIP("127.0.0.11:3128")
        ips.loadFromString("127.0.0.12:3128;;127.0.0.11:3128;127.0.0.12:3128")
        Assert.Equal({"127.0.0.11:3128", "127.0.0.12:3128"}, ips.listIPS().OrderBy(Function(ip) ip))

        Dim again As New IPList
        again.loadFromString(ips.saveToString())
        Assert.Equal(ips.listIPS().OrderBy(Function(ip) ip), again.listIPS().OrderBy(Function(ip) ip))
    End Sub

    <Fact>
    Public Sub CountriesSortWithTheUSFirst()
        Dim countries As New ArrayList From {New Country("de", False), New Country("us", False), New Country("at", True)}
        countries.Sort()
        Assert.Equal({"us", "at", "de"}, countries.Cast(Of Country)().Select(Function(c) c.CountryCode))
        Assert.Equal(0, New Country("de", False).CompareTo("not a country"))
    End Sub

    <Fact>
    Public Sub CategoriesSortWithOtherLast()
        Dim categories() As String = {"Zeta", "Other", "Alpha"}
        Array.Sort(categories, New SortHelper)
        Assert.Equal({"Alpha", "Zeta", "Other"}, categories)
    End Sub

End Class
