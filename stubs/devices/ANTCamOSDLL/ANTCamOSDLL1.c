/*
 * Stand-in for ANTCamOSDLL\ANTCamOSDLL1.dll, the camera library that MedicalEDA's frmMain._OpenAntDll
 * loads with LoadLibraryEx and binds with GetProcAddress (AntCamOSDLL1.vb). Not the real
 * library: one camera is present, with serial number STANDIN_SERIAL. Built by
 * stubs/devices/build.sh into bin/ANTCamOSDLL/ANTCamOSDLL1.dll (an ELF shared object; the kernel32
 * stand-in's LoadLibraryEx opens it with dlopen). All functions are cdecl, strings ANSI,
 * Boolean results 4-byte BOOLs, enums ints, as AntCamOSDLL1.vb declares them.
 *
 * startDLL reports the camera to the DEVICE_ADDED callback. The camera keeps the mode and video
 * state it is told and counts the white-balance requests. For tests, also exported (fetch them
 * with GetProcAddress on the same path, so they reach the same camera; they run the callbacks on
 * the caller's thread):
 *   int standIn_pressKey(int function)  a camera key press: the key callback gets event type
 *                                       FUNCTION (0) and this function (0 video start/stop,
 *                                       1 white balance); 0 when nothing was delivered
 *   int standIn_plug(int present)       unplugs (0) or plugs in (1) the camera, through the
 *                                       DEVICE_REMOVED / DEVICE_ADDED callbacks
 *   int standIn_mode(void), standIn_videoState(void), standIn_whiteBalances(void)
 *                                       what the camera was told
 */
#include <string.h>

#define STANDIN_SERIAL "00000001"

enum { NO_ERROR = 0, ILLEGAL_DEVICE = 1, ILLEGAL_CALLBACK_TYPE = 2, DLL_ERROR = 3, PARAMETER_ERROR = 4 };
enum { DEVICE_ADDED = 0, DEVICE_REMOVED = 1 };

typedef struct { unsigned int buildNmb; unsigned char revision, minor, major, kunde; } version_t;
typedef void (*device_cb)(const char *serial, version_t *bootloader, version_t *firmware);
typedef void (*key_cb)(const char *serial, int event_type, int function);

static int initialised, started, present;
static device_cb device_callbacks[2];
static key_cb key_callback;
static int mode, video_state, white_balances;

static void report_device(int type)
{
    version_t bootloader = {1, 0, 0, 1, 0}, firmware = {1, 0, 0, 1, 0};
    present = type == DEVICE_ADDED;
    if (device_callbacks[type]) device_callbacks[type](STANDIN_SERIAL, &bootloader, &firmware);
}

/* The camera answers only to its own serial number once it is there. */
static int is_camera(const char *serial)
{
    return started && present && serial && strcmp(serial, STANDIN_SERIAL) == 0;
}

int initDLL(const char *dll_path)
{
    (void)dll_path;
    initialised = 1;
    return NO_ERROR;
}

int registerCLBCK_DeviceCallback(int type, device_cb callback)
{
    if (type != DEVICE_ADDED && type != DEVICE_REMOVED) return ILLEGAL_CALLBACK_TYPE;
    device_callbacks[type] = callback;
    return NO_ERROR;
}

int registerCLBCK_KeyManagerEvent(key_cb callback)
{
    key_callback = callback;
    return 1;
}

int startDLL(void)
{
    if (!initialised) return DLL_ERROR;
    started = 1;
    report_device(DEVICE_ADDED);
    return NO_ERROR;
}

int deinitDLL(void)
{
    initialised = started = present = 0;
    device_callbacks[DEVICE_ADDED] = device_callbacks[DEVICE_REMOVED] = NULL;
    key_callback = NULL;
    return NO_ERROR;
}

int triggerCam_whiteBalance(const char *serial)
{
    if (!is_camera(serial)) return 0;
    white_balances++;
    return 1;
}

/* mode: 0 none, 1 picture, 2 video */
int triggerCam_mode(const char *serial, int value)
{
    if (!is_camera(serial) || value < 0 || value > 2) return 0;
    mode = value;
    return 1;
}

/* value: 0 stop, 1 active, 2 pause */
int triggerCam_videoStateChange(const char *serial, int value)
{
    if (!is_camera(serial) || value < 0 || value > 2) return 0;
    video_state = value;
    return 1;
}

int standIn_pressKey(int function)
{
    if (!started || !present || !key_callback || function < 0 || function > 1) return 0;
    key_callback(STANDIN_SERIAL, 0, function);
    return 1;
}

int standIn_plug(int in)
{
    if (!started || !in == !present) return 0;
    report_device(in ? DEVICE_ADDED : DEVICE_REMOVED);
    return 1;
}

int standIn_mode(void) { return mode; }
int standIn_videoState(void) { return video_state; }
int standIn_whiteBalances(void) { return white_balances; }
