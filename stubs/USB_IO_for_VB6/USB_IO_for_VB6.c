/* Stand-in for USB_IO_for_VB6.dll, the board's USB driver DLL. PLACEHOLDER. */
int XferINTDataOut(short *dev, short *n0, short *n1, short *n2, short *n3) { return 0; }
