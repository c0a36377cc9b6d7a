/* Stand-in for the two user32 entry points the program declares (Form1.vb, NewFileDialog.vb).
 * Windows uses them to send synthetic key presses; a keyboard is a device and is not
 * rebuilt here, so both only return. Built as libuser32.so beside RadioBRIVONOR.exe,
 * where Mono looks for "user32.dll" and "user32". */

#include <stdint.h>

void keybd_event(unsigned char bVk, unsigned char bScan, unsigned int dwFlags, uintptr_t dwExtraInfo)
{
}

unsigned char MapVirtualKeyA(unsigned int wCode, unsigned int wMapType)
{
    return 0;
}
