/* Stand-in for the Windows CE device's CoreDll.dll: reboots nothing, prints the call it receives. */
#include <stdio.h>

int KernelIoControl(int code, void *in, int inSize, void *out, int outSize, int *bytesReturned)
{
    printf("KernelIoControl code=0x%08X in=%p inSize=%d out=%p outSize=%d\n", code, in, inSize, out, outSize);
    *bytesReturned = 0;
    return 1;
}
