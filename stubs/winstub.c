/*
 * Stand-in for the Windows calls that module USB reaches through P/Invoke (setupapi.dll, hid.dll,
 * kernel32.dll and user32.dll) and for the board itself, a USB HID device Vid_04d8&Pid_003f.
 * Neither exists on this machine. The App.config dllmap points those DLL names at this library.
 *
 * The board is plugged in while the file named by the environment variable BOARD_STATE exists.
 * Its measured values are read from that file at each request, one line a value group:
 *   currents 1.5 0.8 ...   Corrente_PWM(0..6)        pwm_v 1 2 3 4   V_PWM_Out(0..3)
 *   pwm_pc 10 20 30 40     PC_PWM_Out(0..3)          joystick ...    V_Joystick(0..7)
 *   outputs ...            Corrente_Uscite(0..5)     can b0 .. b7    CAN engine bytes
 *   in, out, flag, alarm_flag, alarm_over, alarm_under, alarm_max   (one number each, 0x.. allowed)
 *   v5, v12 (Singles)      alarm_code (byte)         version major minor
 * A value the file does not give is 0. Settings tables live in this process's memory; the
 * output word of test mode is written to test_outputs.txt and an uploaded firmware image to
 * firmware.txt, both beside the state file.
 */
#define _GNU_SOURCE
#include <errno.h>
#include <locale.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

#define ERROR_SUCCESS 0
#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INSUFFICIENT_BUFFER 122
#define ERROR_NO_MORE_ITEMS 259
#define ERROR_DEVICE_NOT_CONNECTED 1167
#define REPORT 65

typedef uint16_t wchar16;

static const unsigned char HID_GUID[16] = { /* 4D1E55B2-F16F-11CF-88CB-001111000030 */
    0xB2, 0x55, 0x1E, 0x4D, 0x6F, 0xF1, 0xCF, 0x11, 0x88, 0xCB, 0x00, 0x11, 0x11, 0x00, 0x00, 0x30};
static const char HARDWARE_IDS[] = "HID\\Vid_04d8&Pid_003f&Rev_0100\0HID\\Vid_04d8&Pid_003f\0";
static const char DEVICE_PATH[] =
    "\\\\?\\hid#vid_04d8&pid_003f#7&1a2b3c4d&0&0000#{4d1e55b2-f16f-11cf-88cb-001111000030}";
static const char SERIAL[] = "0000000001";

static unsigned char tables[13][REPORT - 4];
static unsigned char block[512];
static struct { uint32_t address; unsigned char bytes[512]; } *image;
static int image_blocks;
static unsigned char reply[REPORT];
static int reply_ready;
static intptr_t next_handle = 0x4B0;

/* Copies an ASCII string list (each entry ended by \0, the list by one more) as UTF-16. */
static uint32_t to_utf16(const char *s, size_t chars, void *out) {
    if (out) for (size_t i = 0; i < chars; i++) ((wchar16 *)out)[i] = (unsigned char)s[i];
    return (uint32_t)(chars * sizeof(wchar16));
}

static const char *state_path(void) { return getenv("BOARD_STATE"); }

static int board_present(void) {
    const char *p = state_path();
    return p && *p && access(p, F_OK) == 0;
}

/* Path of a file beside the state file. */
static void beside_state(const char *name, char *out, size_t size) {
    const char *p = state_path(), *slash = strrchr(p, '/');
    int dir = slash ? (int)(slash - p) : 1;
    snprintf(out, size, "%.*s/%s", dir, slash ? p : ".", name);
}

/* Reads the values of one key from the state file; returns how many were found. */
static int state_values(const char *key, double *values, int max) {
    static locale_t c_locale;
    if (!c_locale) c_locale = newlocale(LC_NUMERIC_MASK, "C", (locale_t)0);
    for (int i = 0; i < max; i++) values[i] = 0;
    FILE *f = fopen(state_path(), "r");
    if (!f) return 0;
    char line[512];
    int n = 0;
    size_t len = strlen(key);
    while (fgets(line, sizeof line, f)) {
        if (strncmp(line, key, len) != 0 || (line[len] != ' ' && line[len] != '\t')) continue;
        char *s = line + len, *end;
        for (n = 0; n < max; n++, s = end) {
            while (*s == ' ' || *s == '\t') s++;
            values[n] = (s[0] == '0' && (s[1] == 'x' || s[1] == 'X')) ? (double)strtoul(s, &end, 16)
                                                                     : strtod_l(s, &end, c_locale);
            if (end == s) break;
        }
    }
    fclose(f);
    return n;
}

static void put_singles(const char *key, int count, int at) {
    double v[16];
    state_values(key, v, count);
    for (int i = 0; i < count; i++) { float f = (float)v[i]; memcpy(reply + at + 4 * i, &f, 4); }
}

static void put_word(const char *key, int at) {
    double v;
    state_values(key, &v, 1);
    uint32_t w = (uint32_t)v;
    memcpy(reply + at, &w, 4);
}

static int test_mode;
static uint32_t test_word;

static void write_firmware_listing(void) {
    char path[4096];
    beside_state("firmware.txt", path, sizeof path);
    FILE *f = fopen(path, "w");
    if (!f) return;
    for (int b = 0; b < image_blocks; b++) {
        fprintf(f, "%08X", image[b].address);
        for (int i = 0; i < 512; i++) fprintf(f, " %02X", image[b].bytes[i]);
        fputc('\n', f);
    }
    fclose(f);
}

/* The board: builds the reply to one 65-byte report (byte 0 report ID, byte 1 command). */
static void board_request(const unsigned char *in) {
    double v[8];
    memset(reply, 0, sizeof reply);
    reply[1] = in[1];
    switch (in[1]) {
    case 1:
        put_singles("currents", 7, 2);
        state_values("pwm_v", v, 4);
        for (int i = 0; i < 4; i++) { int16_t s = (int16_t)v[i]; memcpy(reply + 30 + 2 * i, &s, 2); }
        put_singles("pwm_pc", 4, 38);
        break;
    case 2:
    case 4:
        put_singles("joystick", 8, 2);
        put_singles("outputs", 6, 34);
        break;
    case 3:
        put_word("in", 2);
        if (test_mode) memcpy(reply + 6, &test_word, 4); else put_word("out", 6);
        put_word("flag", 10);
        put_word("alarm_flag", 14);
        state_values("can", v, 8);
        for (int i = 0; i < 8; i++) reply[18 + i] = (unsigned char)v[i];
        put_word("alarm_over", 26);
        put_word("alarm_under", 30);
        put_word("alarm_max", 34);
        put_singles("v5", 1, 38);
        put_singles("v12", 1, 42);
        state_values("alarm_code", v, 1);
        reply[46] = (unsigned char)v[0];
        state_values("version", v, 2);
        reply[47] = (unsigned char)v[0];
        reply[48] = (unsigned char)v[1];
        break;
    case 5:
        reply[2] = in[2];
        reply[3] = in[3];
        if (in[2] < 13) {
            if (in[3] == 1) memcpy(tables[in[2]], in + 4, REPORT - 4);
            else if (in[3] == 0) memcpy(reply + 4, tables[in[2]], REPORT - 4);
        }
        break;
    case 6: {
        int offset = in[2] * 256 + in[3];
        if (offset + 32 <= 512) memcpy(block + offset, in + 4, 32);
        reply[2] = 1;
        break;
    }
    case 7: {
        uint32_t address;
        memcpy(&address, in + 6, 4);
        if (in[4] * 256 + in[5] == 0) image_blocks = 0;
        image = realloc(image, (image_blocks + 1) * sizeof *image);
        image[image_blocks].address = address;
        memcpy(image[image_blocks].bytes, block, 512);
        image_blocks++;
        reply[2] = 1;
        break;
    }
    case 8:
        write_firmware_listing();
        image_blocks = 0;
        break;
    case 11: {
        char path[4096];
        beside_state("test_outputs.txt", path, sizeof path);
        test_mode = in[2] == 1;
        if (test_mode) {
            memcpy(&test_word, in + 3, 4);
            FILE *f = fopen(path, "w");
            if (f) { fprintf(f, "0x%08X\n", test_word); fclose(f); }
        } else {
            remove(path);
        }
        break;
    }
    }
    reply_ready = 1;
}

/* ---- setupapi.dll ---- */

typedef struct { int hid; } device_info_set;

void *SetupDiGetClassDevs(const unsigned char *guid, void *enumerator, void *hwnd, uint32_t flags) {
    device_info_set *set = malloc(sizeof *set);
    set->hid = guid && memcmp(guid, HID_GUID, 16) == 0;
    errno = ERROR_SUCCESS;
    return set;
}

int SetupDiDestroyDeviceInfoList(void *set) {
    free(set);
    errno = ERROR_SUCCESS;
    return 1;
}

static int listed(void *set, uint32_t index) {
    return set && ((device_info_set *)set)->hid && index == 0 && board_present();
}

/* SP_DEVICE_INTERFACE_DATA: cbSize, InterfaceClassGuid, Flags, Reserved. */
int SetupDiEnumDeviceInterfaces(void *set, void *info, const unsigned char *guid, uint32_t index, unsigned char *data) {
    if (!listed(set, index) || !guid || memcmp(guid, HID_GUID, 16) != 0) { errno = ERROR_NO_MORE_ITEMS; return 0; }
    memcpy(data + 4, HID_GUID, 16);
    *(uint32_t *)(data + 20) = 1; /* SPINT_ACTIVE */
    errno = ERROR_SUCCESS;
    return 1;
}

/* SP_DEVINFO_DATA: cbSize, ClassGuid, DevInst, Reserved. */
int SetupDiEnumDeviceInfo(void *set, uint32_t index, unsigned char *data) {
    if (!listed(set, index)) { errno = ERROR_NO_MORE_ITEMS; return 0; }
    memcpy(data + 4, HID_GUID, 16);
    *(uint32_t *)(data + 20) = 1;
    errno = ERROR_SUCCESS;
    return 1;
}

int SetupDiGetDeviceRegistryProperty(void *set, void *info, uint32_t property, uint32_t *type, void *buffer, uint32_t size, uint32_t *required) {
    uint32_t need = to_utf16(HARDWARE_IDS, sizeof HARDWARE_IDS, NULL);
    if (type) *type = 7; /* REG_MULTI_SZ */
    if (required) *required = need;
    if (property != 1) { errno = 13; return 0; } /* only SPDRP_HARDWAREID */
    if (!buffer || size < need) { errno = ERROR_INSUFFICIENT_BUFFER; return 0; }
    to_utf16(HARDWARE_IDS, sizeof HARDWARE_IDS, buffer);
    errno = ERROR_SUCCESS;
    return 1;
}

/* The detail data is a 4-byte cbSize followed by the device path, ended by a null character. */
int SetupDiGetDeviceInterfaceDetail(void *set, void *data, unsigned char *detail, uint32_t size, uint32_t *required, void *info) {
    uint32_t need = 4 + to_utf16(DEVICE_PATH, sizeof DEVICE_PATH, NULL);
    if (required) *required = need;
    if (!detail || size < need) { errno = ERROR_INSUFFICIENT_BUFFER; return 0; }
    to_utf16(DEVICE_PATH, sizeof DEVICE_PATH, detail + 4);
    errno = ERROR_SUCCESS;
    return 1;
}

/* ---- user32.dll ---- */

void *RegisterDeviceNotification(void *recipient, void *filter, uint32_t flags) {
    errno = ERROR_SUCCESS;
    return (void *)(intptr_t)0x7E0;
}

/* ---- kernel32.dll ---- */

intptr_t CreateFile(const wchar16 *name, uint32_t access_mode, uint32_t share, void *security, uint32_t disposition, uint32_t flags, void *templ) {
    size_t i = 0;
    while (name && i < sizeof DEVICE_PATH && name[i] == (unsigned char)DEVICE_PATH[i] && name[i]) i++;
    if (!name || i != sizeof DEVICE_PATH - 1 || name[i] != 0 || !board_present()) {
        errno = ERROR_FILE_NOT_FOUND;
        return -1;
    }
    errno = ERROR_SUCCESS;
    return next_handle += 4;
}

int WriteFile(intptr_t file, const unsigned char *buffer, uint32_t count, uint32_t *written, void *overlapped) {
    if (!board_present() || count < REPORT) { errno = ERROR_DEVICE_NOT_CONNECTED; return 0; }
    board_request(buffer);
    if (written) *written = REPORT;
    errno = ERROR_SUCCESS;
    return 1;
}

int ReadFile(intptr_t file, unsigned char *buffer, uint32_t count, uint32_t *read, void *overlapped) {
    if (!board_present() || !reply_ready || count < REPORT) { errno = ERROR_DEVICE_NOT_CONNECTED; return 0; }
    if (reply[1] == 8) sleep(1); /* the board writes its flash before it answers */
    memcpy(buffer, reply, REPORT);
    reply_ready = 0;
    if (read) *read = REPORT;
    errno = ERROR_SUCCESS;
    return 1;
}

/* ---- hid.dll ---- */

int HidD_GetSerialNumberString(intptr_t device, void *buffer, uint32_t length) {
    if (to_utf16(SERIAL, sizeof SERIAL, NULL) > length) { errno = ERROR_INSUFFICIENT_BUFFER; return 0; }
    to_utf16(SERIAL, sizeof SERIAL, buffer);
    errno = ERROR_SUCCESS;
    return 1;
}
