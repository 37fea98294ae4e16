/* Stand-in for Windows' urlmon.dll: URLDownloadToFileA, as Module1 declares it, downloads a URL to a
   file with libcurl. Returns 0 (S_OK) on success, INET_E_DOWNLOAD_FAILURE otherwise. */
#include <stdint.h>
#include <stdio.h>
#include <curl/curl.h>

int32_t URLDownloadToFileA(void *pCaller, const char *szURL, const char *szFileName, uint32_t dwReserved, void *lpfnCB)
{
    FILE *file = fopen(szFileName, "wb");
    if (!file)
        return (int32_t)0x800C0008;
    CURL *curl = curl_easy_init();
    CURLcode result = CURLE_FAILED_INIT;
    if (curl) {
        curl_easy_setopt(curl, CURLOPT_URL, szURL);
        curl_easy_setopt(curl, CURLOPT_WRITEDATA, file);
        curl_easy_setopt(curl, CURLOPT_FOLLOWLOCATION, 1L);
        curl_easy_setopt(curl, CURLOPT_FAILONERROR, 1L);
        result = curl_easy_perform(curl);
        curl_easy_cleanup(curl);
    }
    fclose(file);
    if (result != CURLE_OK) {
        remove(szFileName);
        return (int32_t)0x800C0008;
    }
    return 0;
}
