/* Stand-in for the phone's CoreDll.dll (the Windows CE kernel): only KernelIoControl with
   IOCTL_HAL_GET_DEVICEID, as modFunctions.GetDeviceID calls it. The answer is a DEVICE_ID block
   whose preset and platform IDs are the two halves of this machine's /etc/machine-id.
   Built into libCoreDll.so by src/iRemind.vbproj; the last error goes back through errno. */
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

#define IOCTL_HAL_GET_DEVICEID 0x01010054
#define ERROR_NOT_SUPPORTED 50
#define ERROR_INSUFFICIENT_BUFFER 122
#define ID_BYTES 16

int KernelIoControl(int32_t code, void *inBuf, int32_t inSize, unsigned char *outBuf, int32_t outSize, int32_t *returned)
{
	/* size, preset ID offset and length, platform ID offset and length */
	int32_t header[5] = { sizeof header + ID_BYTES, sizeof header, ID_BYTES / 2, sizeof header + ID_BYTES / 2, ID_BYTES / 2 };
	unsigned int byte;
	FILE *f;
	int i;

	if (code != IOCTL_HAL_GET_DEVICEID) {
		errno = ERROR_NOT_SUPPORTED;
		return 0;
	}
	if (outSize < header[0]) {
		memcpy(outBuf, header, sizeof header[0]);
		errno = ERROR_INSUFFICIENT_BUFFER;
		return 0;
	}
	f = fopen("/etc/machine-id", "r");
	if (f == NULL)
		return 0;
	for (i = 0; i < ID_BYTES && fscanf(f, "%2x", &byte) == 1; i++)
		outBuf[sizeof header + i] = (unsigned char)byte;
	fclose(f);
	if (i < ID_BYTES) {
		errno = EINVAL;
		return 0;
	}
	memcpy(outBuf, header, sizeof header);
	*returned = header[0];
	return 1;
}
