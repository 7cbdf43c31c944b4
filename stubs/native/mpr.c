/* STAND-IN for mpr (the Windows network-drive library) with the one call the code makes:
 * WNetGetUniversalName (MascotLib UNCPath). Here nothing is a mapped network drive: every local path
 * answers ERROR_NOT_CONNECTED ("no network name"), as Windows does for a path on a local disk,
 * and the caller then keeps the local path. A null path is ERROR_INVALID_PARAMETER.
 *
 *   DWORD WNetGetUniversalName(LPCWSTR lpLocalPath, DWORD dwInfoLevel, LPVOID lpBuffer, LPDWORD lpBufferSize)
 */
#include <stdint.h>
#include <stddef.h>

#define ERROR_INVALID_PARAMETER 87
#define ERROR_INVALID_LEVEL     124
#define ERROR_NOT_CONNECTED     2250

#define UNIVERSAL_NAME_INFO_LEVEL 1
#define REMOTE_NAME_INFO_LEVEL    2

uint32_t WNetGetUniversalName(const uint16_t *lpLocalPath, uint32_t dwInfoLevel, void *lpBuffer, uint32_t *lpBufferSize)
{
    (void)lpBuffer;
    if (lpLocalPath == NULL || lpBufferSize == NULL)
        return ERROR_INVALID_PARAMETER;
    if (dwInfoLevel != UNIVERSAL_NAME_INFO_LEVEL && dwInfoLevel != REMOTE_NAME_INFO_LEVEL)
        return ERROR_INVALID_LEVEL;
    return ERROR_NOT_CONNECTED;
}
