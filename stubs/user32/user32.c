/* STAND-IN for the Windows user32 library, for running and testing AppliGARTEFEN under Mono, where Windows
   DLLs can't be had. Form1's popup declares SetParent, ShowWindow and DestroyWindow from "user32" and
   "user32.dll"; built as libuser32.so, these answer success and do nothing else. */
#include <stdint.h>

int32_t SetParent(void *child, void *newParent) { return 1; }

int32_t ShowWindow(void *window, int32_t command) { return 1; }

int32_t DestroyWindow(void *window) { return 1; }
