/* Stand-in for the USB licence key's Usbkey32.dll (a device that is not here). It always
 * answers that no key is present, so the program stays in its trial mode. JalneBex.dll.config
 * maps the ordinals #1 and #3 to these names. */
#define NO_KEY -1

short UsbReadAll(unsigned char *password, unsigned char *memory) { return NO_KEY; }

short UsbRead(unsigned char *password, short addr) { return NO_KEY; }
