/* Stand-in for the two user32 entry points the program declares (Form1.vb, NewFileDialog.vb).
 * Windows uses them to send synthetic key presses; a keyboard is a device and is not
 * rebuilt here, so both only return. Built as libuser32.so beside RadioBRIVONOR.exe,
 * where Mono looks for "user32.dll" and "user32". */

void keybd_event(unsigned char bVk, unsigned char bScan, long long dwFlags, long long dwExtraInfo)
{
}

unsigned char MapVirtualKeyA(long long wCode, long long wMapType)
{
    return 0;
}
