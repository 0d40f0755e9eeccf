/* Stand-in for URLDownloadToFileA from urlmon, a Windows DLL: built as liburlmon.so on libcurl,
 * which Mono binds to the program's Declare. GETs the URL into the file ('\' in its name becomes '/');
 * returns 0 on an HTTP success, a failure code otherwise, and then leaves no file.
 * libcurl honours http_proxy and https_proxy; CURL_CA_BUNDLE, where set, names the certificates trusted for https,
 * as it does for the curl tool. */
#include <curl/curl.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define INET_E_DOWNLOAD_FAILURE ((int)0x800C0008)

int URLDownloadToFileA(int pCaller, const char *szURL, const char *szFileName, int dwReserved, int lpfnCB)
{
    char *path = strdup(szFileName);
    CURLcode res = CURLE_FAILED_INIT;
    CURL *curl;
    FILE *f;
    char *c;

    for (c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    f = fopen(path, "wb");
    if (f != NULL) {
        curl = curl_easy_init();
        if (curl != NULL) {
            curl_easy_setopt(curl, CURLOPT_URL, szURL);
            curl_easy_setopt(curl, CURLOPT_WRITEDATA, f);
            curl_easy_setopt(curl, CURLOPT_FAILONERROR, 1L);
            if (getenv("CURL_CA_BUNDLE") != NULL)
                curl_easy_setopt(curl, CURLOPT_CAINFO, getenv("CURL_CA_BUNDLE"));
            res = curl_easy_perform(curl);
            curl_easy_cleanup(curl);
        }
        fclose(f);
        if (res != CURLE_OK)
            remove(path);
    }
    free(path);
    return res == CURLE_OK ? 0 : INET_E_DOWNLOAD_FAILURE;
}
