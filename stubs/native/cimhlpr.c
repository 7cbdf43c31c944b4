/* STAND-IN for cimhlpr, the licence server helper the engine asks for a licence response
 * (modGlobal.CIMClientResponse, reached from TestForDistiller). The real helper can't be had here,
 * and this stand-in grants nothing: GenerateCIMResponse always refuses, leaving the response
 * untouched, so no licence is ever produced and the Distiller host stays unlicensed.
 *
 * The engine declares it as cimhlpr.dll ordinal #1, with string arguments (Mono marshals them as
 * char*; it cannot marshal the VARIANTs of the Windows helper):
 *   int GenerateCIMResponse(const char *uuid, const char *primer, char **response, int *rc)
 * so it is exported both by name and as the symbol "#1".
 */
#include <stddef.h>

#define E_ACCESSDENIED ((int)0x80070005)
#define LICENCE_REFUSED 1

int GenerateCIMResponse(const char *uuid, const char *primer, char **response, int *rc)
{
    (void)uuid; (void)primer; (void)response;
    if (rc) *rc = LICENCE_REFUSED;
    return E_ACCESSDENIED;
}

/* Ordinal 1 of the original helper. */
extern __typeof__(GenerateCIMResponse) GenerateCIMResponse_ord __asm__("\"#1\"")
    __attribute__((alias("GenerateCIMResponse")));
