/* Stand-in for the USB toolkit helper WD_UTILS.DLL (stubs/README.md): a text for a status
   number. The text is malloc'd because Mono frees a returned string. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

char *VB_Stat2Str(long long dwStatus)
{
    char text[64];
    if (dwStatus == 0)
        strcpy(text, "Success");
    else
        snprintf(text, sizeof text, "Error status 0x%llX", (unsigned long long)dwStatus);
    return strdup(text);
}
