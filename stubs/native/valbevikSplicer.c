/* Stand-in for the splicer maker's helper library (stubs/README.md): the data keys and the
   scramble of the program's saved files. Keys are "K" and two digits, never real names. */
#include <stdio.h>

static char keys[100][4];

const char *splcGetKeyName(int pKeyNo)
{
    int n = ((pKeyNo % 100) + 100) % 100;
    snprintf(keys[n], sizeof keys[n], "K%02d", n);
    return keys[n];
}

/* XORs each byte with a stream that depends only on its position, so a second call on the
   same length undoes the first. */
int splcShuffle(int pOption, unsigned char *pBuffer)
{
    unsigned int state = 0x2F6B1D3u;
    int i;
    for (i = 0; i < pOption; i++) {
        state = state * 1103515245u + 12345u;
        pBuffer[i] ^= (unsigned char)(state >> 16);
    }
    return 1;
}
