/* Stand-in for unzip32.dll (UnZip) and Unlha32.dll (Unlha, UnlhaSetCursorMode): unarc64.c, with the
   32-bit DLLs' names and their "no file" answer when nothing matches. */
#define NO_MATCH "no file"
#define WIN32_NAMES
#include "unarc64.c"
