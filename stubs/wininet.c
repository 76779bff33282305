/*
 * Stand-in for WinInet's InternetSetOption: built as libwininet.so, which Mono loads for the
 * client's DllImport("wininet.dll") when its folder is on LD_LIBRARY_PATH. It changes nothing and
 * always succeeds; for the per-connection proxy option it prints one line to stdout, e.g.
 * "wininet: LAN flags=3 server=127.0.0.11:3128", so a test can see what the client asked the
 * system to set.
 */
#include <stdio.h>
#include <stdint.h>
#include <string.h>

#define INTERNET_OPTION_REFRESH 37
#define INTERNET_OPTION_SETTINGS_CHANGED 39
#define INTERNET_OPTION_PER_CONNECTION_OPTION 75
#define INTERNET_PER_CONN_FLAGS 1
#define INTERNET_PER_CONN_PROXY_SERVER 2

/* The client's INTERNET_PER_CONN_OPTION_LIST as Mono marshals a sequential class on x64:
 * natural alignment puts the pointers at 8 and 24. */
typedef struct {
    int dwSize;
    char *pszConnection; /* NULL means the LAN connection */
    int dwOptionCount;
    int dwOptionError;
    void *pOptions;
} PerConnOptionList;

/* WinInet's INTERNET_PER_CONN_OPTION on x64: the option id at 0, and its value, a number or a
 * string pointer, at 8; 16 bytes a record. */
#define OPTION_RECORD_SIZE 16
#define OPTION_VALUE_OFFSET 8

int InternetSetOption(void *hInternet, int dwOption, void *lpBuffer, int dwBufferLength)
{
    (void)hInternet;
    (void)dwBufferLength;

    if (dwOption == INTERNET_OPTION_PER_CONNECTION_OPTION && lpBuffer != NULL) {
        const PerConnOptionList *list = (const PerConnOptionList *)lpBuffer;
        const unsigned char *records = (const unsigned char *)list->pOptions;
        int flags = -1;
        const char *server = NULL;
        int i;

        for (i = 0; records != NULL && i < list->dwOptionCount; i++) {
            int32_t id, value;
            memcpy(&id, records + i * OPTION_RECORD_SIZE, sizeof id);
            memcpy(&value, records + i * OPTION_RECORD_SIZE + OPTION_VALUE_OFFSET, sizeof value);
            if (id == INTERNET_PER_CONN_FLAGS)
                flags = value;
            else if (id == INTERNET_PER_CONN_PROXY_SERVER)
                memcpy(&server, records + i * OPTION_RECORD_SIZE + OPTION_VALUE_OFFSET, sizeof server);
        }
        printf("wininet: %s flags=%d server=%s\n", list->pszConnection ? list->pszConnection : "LAN", flags,
               server ? server : "");
        fflush(stdout);
    } else if (dwOption == INTERNET_OPTION_SETTINGS_CHANGED || dwOption == INTERNET_OPTION_REFRESH) {
        printf("wininet: option %d\n", dwOption);
        fflush(stdout);
    }
    return 1;
}
