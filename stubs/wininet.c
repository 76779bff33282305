/*
 * Stand-in for WinInet's InternetSetOption: built as libwininet.so, which Mono loads for the
 * client's DllImport("wininet.dll") when its folder is on LD_LIBRARY_PATH. It changes nothing and
 * always succeeds; for the per-connection proxy option it prints one line to stdout, e.g.
 * "wininet: LAN flags=3", so a test can see what the client asked the system to set.
 */
#include <stdio.h>
#include <stdint.h>
#include <string.h>

#define INTERNET_OPTION_REFRESH 37
#define INTERNET_OPTION_SETTINGS_CHANGED 39
#define INTERNET_OPTION_PER_CONNECTION_OPTION 75
#define INTERNET_PER_CONN_FLAGS 1

/* The client's INTERNET_PER_CONN_OPTION_LIST as Mono marshals a sequential class on x64:
 * natural alignment puts the pointers at 8 and 24. */
typedef struct {
    int dwSize;
    char *pszConnection; /* NULL means the LAN connection */
    int dwOptionCount;
    int dwOptionError;
    void *pOptions;
} PerConnOptionList;

/* Each option record is 12 bytes: the option id at 0 and its value at 4. The client writes only
 * the low 4 bytes of a string pointer there, so the proxy server string cannot be read safely:
 * only the flags are printed. */
#define OPTION_RECORD_SIZE 12

int InternetSetOption(void *hInternet, int dwOption, void *lpBuffer, int dwBufferLength)
{
    (void)hInternet;
    (void)dwBufferLength;

    if (dwOption == INTERNET_OPTION_PER_CONNECTION_OPTION && lpBuffer != NULL) {
        const PerConnOptionList *list = (const PerConnOptionList *)lpBuffer;
        const unsigned char *records = (const unsigned char *)list->pOptions;
        int flags = -1;
        int i;

        for (i = 0; records != NULL && i < list->dwOptionCount; i++) {
            int32_t id, value;
            memcpy(&id, records + i * OPTION_RECORD_SIZE, sizeof id);
            memcpy(&value, records + i * OPTION_RECORD_SIZE + 4, sizeof value);
            if (id == INTERNET_PER_CONN_FLAGS)
                flags = value;
        }
        printf("wininet: %s flags=%d\n", list->pszConnection ? list->pszConnection : "LAN", flags);
        fflush(stdout);
    } else if (dwOption == INTERNET_OPTION_SETTINGS_CHANGED || dwOption == INTERNET_OPTION_REFRESH) {
        printf("wininet: option %d\n", dwOption);
        fflush(stdout);
    }
    return 1;
}
