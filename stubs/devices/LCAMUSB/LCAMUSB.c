/*
 * Stand-in for the camera-button, aperture and white-balance libraries of the LCAM video
 * sources: CH04U3SDK.dll, NET_USBIO.dll, NET_USBIO_EMP.dll, NET_USBIOE_API.dll and
 * NET_USB_API.dll (declared in MedicalEDA's LCAMUSB.vb and NET_CH04_API.vb, called from
 * LCAMUSBModule.vb). Not the real drivers: one camera is present (index 0, named
 * "USB 2860 Device"), it keeps the aperture it is given and reads its button from a file.
 * Built by stubs/devices/build.sh into bin/libLCAMUSB.so; MedicalEDA.exe.config maps all five
 * DLL names to it with <dllmap>. Only the functions the code calls are here.
 *
 * Button press: set the environment variable DEVICE_BUTTON to a file path and create that
 * file. The next button read (NET_USBIO_API_GetReg, NET_USB_API_GetUSBKey,
 * NET_CH04_API_GetKeyStatus) reports one press and deletes the file.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *camera_name = "USB 2860 Device";
static unsigned char aperture = 5;

/* One press per file: it exists now, and is gone afterwards. */
static int button_pressed(void)
{
    const char *file = getenv("DEVICE_BUTTON");
    return file && *file && unlink(file) == 0;
}

/* NET_USBIO.dll, NET_USBIO_EMP.dll: the button is GPIO register (x1, x2) = (0, 1), 1 pressed. */
int NET_USBIO_API_Init(void) { return 1; }
int NET_USBIO_API_Open(int index) { return index == 0 ? 0 : 1; }
int NET_USBIO_API_Close(int index) { return index == 0 ? 0 : 1; }
int NET_USBIO_API_Destroy(void) { return 0; }

int NET_USBIO_API_GetReg(int x1, int x2, int *gpio)
{
    if (x1 != 0 || x2 != 1) return 1;
    *gpio = button_pressed();
    return 0;
}

/* NET_USB_API.dll, NET_USBIOE_API.dll: Init gives the number of cameras, the others 0 on success. */
int NET_USB_API_Init(void) { return 1; }
int NET_USB_API_Open(int index, int preview, void *window, int callback)
{
    (void)preview; (void)window; (void)callback;
    return index == 0 ? 0 : 1;
}
int NET_USB_API_Close(int index) { return index == 0 ? 0 : 1; }
int NET_USB_API_Destroy(void) { return 0; }

int NET_USB_API_GetNames(int index, char *name)
{
    if (index != 0) return 1;
    strcpy(name, camera_name);
    return 0;
}

/* The aperture travels as one byte: Set takes it in a byte array, Get gives it as a character. */
int NET_USB_API_APT_Set(int index, const unsigned char *value)
{
    if (index != 0) return 0;
    aperture = value[0];
    return 1;
}

int NET_USB_API_APT_Get(int index, char *value)
{
    if (index != 0) return 0;
    value[0] = (char)aperture;
    value[1] = 0;
    return 1;
}

/* Automatic white balance finishes at once: the busy flag comes back empty. */
int NET_USB_API_WB_Auto(int index, char *busy)
{
    busy[0] = 0;
    return index == 0;
}

/* Three key bytes while the button is pressed, none otherwise. */
int NET_USB_API_GetUSBKey(int index, char *keys)
{
    if (index != 0) return 0;
    strcpy(keys, button_pressed() ? "\1\1\1" : "");
    return 1;
}

/* CH04U3SDK.dll: 0 is success; a press is the single key code 2. */
int NET_CH04_API_Init(void) { return 1; }
int NET_CH04_API_Open(int index, int roll_buffer) { (void)roll_buffer; return index == 0 ? 0 : 1; }
int NET_CH04_API_Close(int index) { return index == 0 ? 0 : 1; }
int NET_CH04_API_Destroy(int index) { return index == 0 ? 0 : 1; }

int NET_CH04_API_GetKeyStatus(int index, char *keys)
{
    if (index != 0) return 1;
    strcpy(keys, button_pressed() ? "\2" : "");
    return 0;
}
