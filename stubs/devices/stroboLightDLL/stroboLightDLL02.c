/*
 * Stand-in for stroboLightDLL\stroboLightDLL02.dll, the USB LED / strobe light library that
 * WindowsApplication1's UcoStrobo loads with LoadLibraryEx and binds with GetProcAddress (NetUsbLight.vb; all
 * 15 names it binds are here). Not the real library: one light is present, serial number
 * STANDIN_SERIAL, with both microphones and the LED connected. Built by stubs/devices/build.sh
 * into bin/stroboLightDLL/stroboLightDLL02.dll (an ELF shared object; the kernel32 stand-in's
 * LoadLibraryEx opens it with dlopen). All functions are cdecl, strings ANSI, enums ints,
 * ByRef structures pointers, as NetUsbLight.vb declares them.
 *
 * startDLL reports the light to the DEVICE_ADDED and UID_CHANGED callbacks. It keeps the LED
 * current, the strobe frequency and duty, the detection parameters and on/off, and answers
 * getLedCurrentInfo / getStrobo from them. After each setting the CHECK_FREQUENCY callback gets
 * the frequency the light runs at: the set one in manual mode (configParam 0); in automatic mode
 * it would follow the sound at the microphones, and there is none, so it reports sleep. There
 * is no update server: the update calls answer UPDATE_SERVER_NOT_AVAILABLE and the update
 * callback UPDATE_ERROR. For tests, also exported (fetch it with GetProcAddress on the same path;
 * it runs the callbacks on the caller's thread):
 *   int standIn_plug(int present)   unplugs (0) or plugs in (1) the light, through the
 *                                   DEVICE_REMOVED / DEVICE_ADDED callbacks
 */
#include <string.h>

#define STANDIN_SERIAL "00000002"

enum { NO_ERROR = 0, ILLEGAL_DEVICE = 1, ILLEGAL_CALLBACK_TYPE = 2, DLL_ERROR = 3,
       UPDATE_SERVER_NOT_AVAILABLE = 5 };
enum { DEVICE_ADDED = 0, DEVICE_REMOVED = 1 };        /* registerDeviceCallback types */
enum { UID_CHANGED = 0, CHECK_FREQUENCY = 1 };        /* registerCallback types */
enum { MIC1_MIC2 = 5, LED_CONNECTED = 2, LEGAL_DEVICE = 4, UPDATE_ERROR = 0 };

typedef struct { int micUid, ledUid; unsigned int res; } peri_info_t;
typedef struct { unsigned int detectedFrequency; unsigned short gain; unsigned char sleepMode, airConMode; } detect_info_t;
typedef struct { unsigned int configParam, dutyCycle, slomoValue, positionOffset; } detect_param_t;
typedef struct { unsigned int frequency, duty; } strobo_value_t;
typedef struct { strobo_value_t write, read; } strobo_param_t;
typedef struct { unsigned int writeValue, readValue, maxValue, maxPeakValue, ledMaxValue, ledMaxPeakValue; } current_info_t;

typedef void (*device_cb)(const char *serial, unsigned int res, peri_info_t *peri, int device_info);
typedef void (*info_cb)(const char *serial, peri_info_t *peri, detect_info_t *info);
typedef void (*update_cb)(const char *serial, int update_info);

static int initialised, started, present;
static device_cb device_callbacks[2];
static info_cb info_callbacks[2];
static update_cb update_callback;

static unsigned int led_current, strobe_on;
static detect_param_t detect_param;
static strobo_value_t strobo;

static peri_info_t peripherals(void)
{
    peri_info_t peri = {present ? MIC1_MIC2 : 0, present ? LED_CONNECTED : 0, 0};
    return peri;
}

static void report_device(int type)
{
    present = type == DEVICE_ADDED;
    peri_info_t peri = peripherals();
    if (device_callbacks[type])
        device_callbacks[type](STANDIN_SERIAL, 0, &peri, present ? LEGAL_DEVICE : 0);
}

static void report_info(int type)
{
    peri_info_t peri = peripherals();
    detect_info_t info = {0, 0, 1, 0};
    if ((detect_param.configParam & 1) == 0 && strobe_on) {
        info.detectedFrequency = strobo.frequency;
        info.sleepMode = 0;
    }
    if (info_callbacks[type]) info_callbacks[type](STANDIN_SERIAL, &peri, &info);
}

/* The light answers only to its own serial number once it is there. */
static int is_light(const char *serial)
{
    return started && present && serial && strcmp(serial, STANDIN_SERIAL) == 0;
}

int StroboLightDLL_02_init(void)
{
    initialised = 1;
    return NO_ERROR;
}

int StroboLightDLL_02_startDLL(void)
{
    if (!initialised) return DLL_ERROR;
    started = 1;
    report_device(DEVICE_ADDED);
    report_info(UID_CHANGED);
    return NO_ERROR;
}

int StroboLightDLL_02_stopDLL(void)
{
    if (!started) return DLL_ERROR;
    initialised = started = present = 0;
    return NO_ERROR;
}

int StroboLightDLL_02_registerDeviceCallback(int type, device_cb callback)
{
    if (type != DEVICE_ADDED && type != DEVICE_REMOVED) return ILLEGAL_CALLBACK_TYPE;
    device_callbacks[type] = callback;
    return NO_ERROR;
}

int StroboLightDLL_02_registerCallback(int type, info_cb callback)
{
    if (type != UID_CHANGED && type != CHECK_FREQUENCY) return ILLEGAL_CALLBACK_TYPE;
    info_callbacks[type] = callback;
    return NO_ERROR;
}

int StroboLightDLL_02_registerUpdateCallback(int type, update_cb callback)
{
    if (type != 0) return ILLEGAL_CALLBACK_TYPE;
    update_callback = callback;
    return NO_ERROR;
}

static int no_update_server(const char *serial)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    if (update_callback) update_callback(STANDIN_SERIAL, UPDATE_ERROR);
    return UPDATE_SERVER_NOT_AVAILABLE;
}

int StroboLightDLL_02_checkDeviceUpdate(const char *serial) { return no_update_server(serial); }
int StroboLightDLL_02_startDeviceUpdate(const char *serial) { return no_update_server(serial); }

/* No temperature sensor: 0. */
int StroboLightDLL_02_readCpuTemp(const char *serial, unsigned int *temperature)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    *temperature = 0;
    return NO_ERROR;
}

int StroboLightDLL_02_setLedCurrent(const char *serial, unsigned int value)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    led_current = value;
    return NO_ERROR;
}

int StroboLightDLL_02_getLedCurrentInfo(const char *serial, current_info_t *info)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    current_info_t current = {led_current, led_current, led_current, led_current, led_current, led_current};
    *info = current;
    return NO_ERROR;
}

int StroboLightDLL_02_detectFrequencySetFunction(const char *serial, const unsigned int *function0)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    strobe_on = *function0 == 1;
    report_info(CHECK_FREQUENCY);
    return NO_ERROR;
}

int StroboLightDLL_02_detectFrequencySetParam(const char *serial, const detect_param_t *param)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    detect_param = *param;
    report_info(CHECK_FREQUENCY);
    return NO_ERROR;
}

int StroboLightDLL_02_setStrobo(const char *serial, const strobo_value_t *value)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    strobo = *value;
    report_info(CHECK_FREQUENCY);
    return NO_ERROR;
}

int StroboLightDLL_02_getStrobo(const char *serial, strobo_param_t *param)
{
    if (!is_light(serial)) return ILLEGAL_DEVICE;
    param->write = strobo;
    param->read = strobe_on ? strobo : (strobo_value_t){0, 0};
    return NO_ERROR;
}

int standIn_plug(int in)
{
    if (!started || !in == !present) return 0;
    report_device(in ? DEVICE_ADDED : DEVICE_REMOVED);
    return 1;
}
