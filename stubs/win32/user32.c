/* Stands in for the Windows user32.dll SendMessageA: it forwards to Win32Stub.EditMessages in the
   Stubs assembly, which delivers the edit messages to the Windows Forms text box of the handle. */
#include "forward.h"

int SendMessageA(int hwnd, int msg, int wparam, int lparam) {
    FORWARD_METHOD(m, "EditMessages", "SendMessage", 4);
    P args[4] = { &hwnd, &msg, &wparam, &lparam };
    return invoke_int(m, args);
}
