/* Stand-in for the two user32.dll functions that PointOfSales (FrmSalesInvoicesCashierDisplay)
   calls when an arrow key is pressed, to see whether Windows' auto-suggest drop-down of a combo is
   open. Built as libuser32.so, which Mono finds for "user32.dll". Mono's Windows Forms draw their
   suggestion lists as their own controls, so no top-level window of any Windows class name exists:
   FindWindow finds none, and a window that is not there is not visible. */
#include <stdint.h>
#include <stddef.h>

void *FindWindow(const void *className, const void *windowName) { (void)className; (void)windowName; return NULL; }
void *FindWindowA(const char *className, const char *windowName) { return FindWindow(className, windowName); }
void *FindWindowW(const uint16_t *className, const uint16_t *windowName) { return FindWindow(className, windowName); }
int IsWindowVisible(void *window) { return 0; }
