/* Stands in for the Windows kernel32.dll functions the program calls (the Windows and system
   folders, INI file writing); each one forwards to Win32Stub.Kernel32 in the Stubs assembly. */
#include "forward.h"

int GetWindowsDirectoryA(char *buffer, int size) {
    FORWARD_METHOD(m, "Kernel32", "GetWindowsDirectory", 2);
    P args[2] = { &buffer, &size };
    return invoke_int(m, args);
}

int GetSystemDirectoryA(char *buffer, int size) {
    FORWARD_METHOD(m, "Kernel32", "GetSystemDirectory", 2);
    P args[2] = { &buffer, &size };
    return invoke_int(m, args);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file) {
    FORWARD_METHOD(m, "Kernel32", "WritePrivateProfileString", 4);
    P args[4] = { &section, &key, &value, &file };
    return invoke_int(m, args);
}
