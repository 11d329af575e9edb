/*
 * Stand-in for the scanner device's driver library BCS.dll (built as libBCS.so, which Mono
 * loads for DllImport("BCS.dll")). It is not the device: it keeps the device's settings in one
 * structure, saved to the state file named by BCS_STATE (default BCS.state) after every change,
 * and reads scans from the scan file named by BCS_SCAN (default scan.txt), one "TYPE DATA" line
 * a scan; each scan takes the file's first line off it. Device identity and radio readings are
 * fixed values of this stand-in.
 *
 * Types follow Mono's marshalling: bool is a 4-byte int, StringBuilder and char[] are 8-bit
 * NUL-terminated char*, byte is unsigned char.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef int BOOL;
typedef unsigned char BYTE;

#define SYMBOLOGIES X(UPCA) X(UPCE) X(UPCE1) X(EAN8) X(EAN13) X(BooklandEAN) X(CouponCode) \
	X(Code128) X(UCCEAN128) X(ISBT128) X(Code39) X(TriopticCode39) X(Code93) X(Code11) \
	X(Interleaved2of5) X(Discrete2of5) X(Chinese2of5) X(Codabar) X(MSI) X(RSS14) X(RSSLimited) \
	X(RSSExpanded) X(Maxicode) X(Aztec) X(PDF417) X(QRCode) X(UKPostal) X(USPostnet) \
	X(MicroPDF417) X(MicroQR) X(Matrix2of5) X(DataMatrix) X(IATA) X(Code4) X(KoreaCode35) \
	X(GTIN) X(UPCEAN25)

#define X(name) SYM_##name,
enum { SYMBOLOGIES SYM_COUNT };
#undef X

#define PATH_LEN 260
#define FIX_LEN 64

static struct settings {
	int size;
	BOOL symbology[SYM_COUNT];
	int trigger_timeout, terminate_code, wedge_key, beep_times, autoscan_interval;
	char prefix[FIX_LEN], suffix[FIX_LEN];
	char hotkey_path[4][PATH_LEN], hotkey_parm[4][PATH_LEN];
	BOOL scan_key, func_key, fn_key, laser_mask;
	int wakeup_key, backlight;
	BYTE backlight_timeout[2], suspend_timeout[2], vibrator, code_id, number_mode, alpha_mode,
		func_mode, func1_mode, enable_alpha, enable_func, enable_func1, usb_switch;
	BOOL wlan, bluetooth, software_handshaking, packet_format;
} s;

static int loaded;
static char barcode_data[4096], barcode_type[FIX_LEN];

static void defaults(void)
{
	int i;
	memset(&s, 0, sizeof s);
	s.size = sizeof s;
	for (i = 0; i < SYM_COUNT; i++)
		s.symbology[i] = 1;
	s.trigger_timeout = 5;
	s.terminate_code = 1;
	s.wedge_key = 1;
	s.beep_times = 1;
	s.scan_key = s.func_key = 1;
	s.wakeup_key = 0x10;
	s.backlight = 5;
	s.backlight_timeout[0] = s.suspend_timeout[0] = 2;
	s.backlight_timeout[1] = s.suspend_timeout[1] = 3;
	s.vibrator = 1;
	s.enable_alpha = s.enable_func = s.enable_func1 = 1;
	s.wlan = 1;
}

static const char *path(const char *variable, const char *fallback)
{
	const char *p = getenv(variable);
	return p && *p ? p : fallback;
}

static void load(void)
{
	FILE *f;
	if (loaded)
		return;
	loaded = 1;
	defaults();
	f = fopen(path("BCS_STATE", "BCS.state"), "rb");
	if (!f)
		return;
	if (fread(&s, sizeof s, 1, f) != 1 || s.size != (int)sizeof s)
		defaults();
	fclose(f);
}

static void save(void)
{
	FILE *f = fopen(path("BCS_STATE", "BCS.state"), "wb");
	if (!f)
		return;
	fwrite(&s, sizeof s, 1, f);
	fclose(f);
}

static void copy(char *to, const char *from, size_t room)
{
	strncpy(to, from ? from : "", room - 1);
	to[room - 1] = 0;
}

/* Takes the scan file's first line as the current barcode and writes the rest back. */
static BOOL take_scan(void)
{
	static char line[sizeof barcode_data + FIX_LEN];
	const char *file = path("BCS_SCAN", "scan.txt");
	char *rest, *space;
	long start;
	size_t n;
	FILE *f = fopen(file, "rb");

	barcode_data[0] = barcode_type[0] = 0;
	if (!f)
		return 0;
	if (!fgets(line, sizeof line, f)) {
		fclose(f);
		return 0;
	}
	start = ftell(f);
	fseek(f, 0, SEEK_END);
	n = (size_t)(ftell(f) - start);
	fseek(f, start, SEEK_SET);
	rest = malloc(n + 1);
	n = rest ? fread(rest, 1, n, f) : 0;
	fclose(f);
	if ((f = fopen(file, "wb"))) {
		fwrite(rest, 1, n, f);
		fclose(f);
	}
	free(rest);
	line[strcspn(line, "\r\n")] = 0;
	space = strchr(line, ' ');
	if (space)
		*space++ = 0;
	copy(barcode_type, line, sizeof barcode_type);
	copy(barcode_data, space, sizeof barcode_data);
	return 1;
}

#define X(name) \
	BOOL BCS_GET##name(void) { load(); return s.symbology[SYM_##name]; } \
	void BCS_SET##name(BOOL on) { load(); s.symbology[SYM_##name] = on != 0; save(); }
SYMBOLOGIES
#undef X

/* Settings that the library and BarCodeTest both reach, under BCS_ and plain export names. */
#define OPTION(type, get, set, field) \
	type BCS_##get(void) { load(); return s.field; } \
	void BCS_##set(type value) { load(); s.field = value; save(); } \
	type get(void) { return BCS_##get(); } \
	void set(type value) { BCS_##set(value); }
OPTION(int, GetKeybdMessageKey, SetKeybdMessageKey, wedge_key)
OPTION(int, GetTriggerTimeOut, SetTriggerTimeOut, trigger_timeout)
OPTION(int, GetTCode, SetTCode, terminate_code)
OPTION(int, GetBeepTimes, SetBeepTimes, beep_times)
OPTION(int, GetAutoScanTimeInterval, SetAutoScanTimeInterval, autoscan_interval)
#undef OPTION

/* Settings with a getter and a setter that return a byte and a bool. */
#define BYTE_SETTING(get, set, field) \
	BYTE BCS_##get(void) { load(); return s.field; } \
	BOOL BCS_##set(BYTE value) { load(); s.field = value; save(); return 1; }
BYTE_SETTING(GetAlphaMode, SetAlphaMode, alpha_mode)
BYTE_SETTING(GetFuncMode, SetFuncMode, func_mode)
BYTE_SETTING(GetFunc1Mode, SetFunc1Mode, func1_mode)
BYTE_SETTING(GetEnableAlphaStatus, EnableAlphaKey, enable_alpha)
BYTE_SETTING(GetEnableFuncStatus, EnableFuncKey, enable_func)
BYTE_SETTING(GetEnableFunc1Status, EnableFunc1Key, enable_func1)
BYTE_SETTING(GetVibrator, SetVibrator, vibrator)
BYTE_SETTING(GetUSBSwitch, SetUSBSwitch, usb_switch)
#undef BYTE_SETTING

/* Settings with a bool getter and a void setter. */
#define BOOL_SETTING(get, set, field) \
	BOOL get(void) { load(); return s.field; } \
	void set(BOOL value) { load(); s.field = value != 0; save(); }
BOOL_SETTING(GetScanKey, SetScanKey, scan_key)
BOOL_SETTING(GetFuncKey, SetFuncKey, func_key)
BOOL_SETTING(BCS_GetSoftwareHandshaking, BCS_SetSoftwareHandshaking, software_handshaking)
BOOL_SETTING(BCS_GetPacketFormat, BCS_SetPacketFormat, packet_format)
BOOL_SETTING(BCS_GetWlanPowerStatus, BCS_SetWLANOnOff, wlan)
#undef BOOL_SETTING

int GetWakeupKey(void) { load(); return s.wakeup_key; }
void SetWakeupKey(int value) { load(); s.wakeup_key = value; save(); }
void SetLMask(BOOL on) { load(); s.laser_mask = on != 0; save(); }

BOOL BCS_GetFnKey(void) { load(); return s.fn_key; }
BOOL BCS_SetFnKey(BOOL on) { load(); s.fn_key = on != 0; save(); return 1; }
BYTE BCS_GetNumberMode(void) { load(); return s.number_mode; }
BOOL BCS_SetNumberMode(void) { load(); s.number_mode = 1; save(); return 1; }
BYTE BCS_GetCodeIDCharacter(void) { load(); return s.code_id; }
void BCS_SetCodeIDCharacter(BYTE value) { load(); s.code_id = value; save(); }
int BCS_GetBKLight(void) { load(); return s.backlight; }
void BCS_SetBKLight(int value) { load(); s.backlight = value; save(); }
BYTE BCS_GetBlueToothStatus(void) { load(); return (BYTE)s.bluetooth; }
void BCS_SetBlueToothOnOff(BOOL on) { load(); s.bluetooth = on != 0; save(); }
BYTE BCS_GetWLANStatus(void) { load(); return (BYTE)s.wlan; }
BOOL BCS_CheckNetworkStat(void) { load(); return s.wlan; }
BOOL BCS_ConnectWlan(void) { load(); return s.wlan; }

/* BATorAC: 0 battery, 1 AC; any other selector reads and changes nothing. */
static BYTE get_per_source(const BYTE *table, int source)
{
	load();
	return source == 0 || source == 1 ? table[source] : 0;
}
static BOOL set_per_source(BYTE *table, int source, BYTE index)
{
	load();
	if (source != 0 && source != 1)
		return 0;
	table[source] = index;
	save();
	return 1;
}
BYTE BCS_GetBkLTimeOut(int source) { return get_per_source(s.backlight_timeout, source); }
BYTE BCS_GetSuspendTimeOut(int source) { return get_per_source(s.suspend_timeout, source); }
BOOL BCS_SetBkLTimeOut(int source, BYTE index) { return set_per_source(s.backlight_timeout, source, index); }
BOOL BCS_SetSuspendTimeOut(int source, BYTE index) { return set_per_source(s.suspend_timeout, source, index); }

void BCS_GetPrefixCS(char *out) { load(); strcpy(out, s.prefix); }
void BCS_GetSuffixCS(char *out) { load(); strcpy(out, s.suffix); }
void BCS_BCSetPrefix(const char *value) { load(); copy(s.prefix, value, FIX_LEN); save(); }
void BCS_BCSetSuffix(const char *value) { load(); copy(s.suffix, value, FIX_LEN); save(); }
char GetPrefix(void) { load(); return s.prefix[0]; }
char GetSuffix(void) { load(); return s.suffix[0]; }
void SetPrefix(char value) { char text[2] = { value, 0 }; BCS_BCSetPrefix(text); }
void SetSuffix(char value) { char text[2] = { value, 0 }; BCS_BCSetSuffix(text); }

void BCS_GetHotKey(int key, char *program, char *parameter)
{
	load();
	program[0] = parameter[0] = 0;
	if (key < 0 || key > 3)
		return;
	strcpy(program, s.hotkey_path[key]);
	strcpy(parameter, s.hotkey_parm[key]);
}
void BCS_SetHotKey(int key, const char *program, const char *parameter)
{
	load();
	if (key < 0 || key > 3)
		return;
	copy(s.hotkey_path[key], program, PATH_LEN);
	copy(s.hotkey_parm[key], parameter, PATH_LEN);
	save();
}
void BCS_SaveFnKeyFile(void) { load(); save(); }

void BCS_SetDefault(void) { load(); defaults(); save(); }
BOOL BCS_GetBCSettings(void) { load(); return 1; }
void BCS_UpdateBCSettings(void) { load(); save(); }

/* Scanning. */
BOOL BCS_InitBarcode(void) { load(); return 1; }
BOOL BCS_CloseBarcode(void) { return 1; }
BOOL BCS_ReInitBarcode(void) { return 1; }
BOOL BCS_StartBarcodeScan(void) { return take_scan(); }
void BCS_StopBarcodeScan(void) {}
void StopScan(void) {}
void GetBarCode(void) { take_scan(); }
BYTE GetBarCodeByte(int i) { return i >= 0 && i < (int)sizeof barcode_data ? (BYTE)barcode_data[i] : 0; }
void BCS_GetBarcodeDataCS(char *out) { copy(out, barcode_data, 1024); }
void BCS_GetBarcodeTypeCS(char *out) { copy(out, barcode_type, 1024); }
void BCS_CleanBarcodeData(void) { barcode_data[0] = barcode_type[0] = 0; }
BYTE *BCS_GetBuffer(void) { return (BYTE *)barcode_data; }
void BCS_AppControlBarcode(BYTE on) { (void)on; }
BOOL BCS_CheckAPPControlBarcodeNoUsed(void) { return 1; }
BOOL BCS_SetContinueModeOnOff(BOOL on) { (void)on; return 1; }
void BCS_SetLaserOnOFF(void) {}

/* Outputs and keys that the stand-in has nothing to show for. */
void BCS_SetBCLed(BYTE status) { (void)status; }
void BCS_SetKPLed(BOOL status) { (void)status; }
void BCS_OnVibrator(void) {}
void BCS_OnSound(void) {}
BOOL BCS_SetScreenRotation(BYTE enable) { (void)enable; return 1; }
BOOL BCS_SetKBLock(BYTE enable) { (void)enable; return 1; }
void BCS_DisableSpecialKey(BOOL status) { (void)status; }
BYTE BCS_GetAlphaKey(void) { return 0; }
BYTE BCS_GetFN1Key(void) { return 0; }
BYTE BCS_GetFN2Key(void) { return 0; }
BYTE BCS_GetShiftKey(void) { return 0; }
BOOL BCS_RegAPHandle(unsigned int hwnd) { (void)hwnd; return 1; }
BOOL BCS_DeregAPHandle(void) { return 1; }
void BCS_WarmReset(void) {}
void BCS_ColdReset(void) {}

/* Device identity and readings: fixed values of the stand-in. */
static const BYTE mac[6] = { 0x00, 0x11, 0x22, 0x33, 0x44, 0x55 };
static const BYTE ap_mac[6] = { 0x00, 0x66, 0x77, 0x88, 0x99, 0xAA };
static const char serial[] = "SN0000001";
static const BYTE lib_version[4] = { 2, 1, 6, 0 }, bcs_version[4] = { 1, 0, 0, 0 };
#define BYTE_AT(table, i) ((i) >= 0 && (i) < (int)sizeof table ? (BYTE)(table)[i] : 0)
void BCS_GetSerialNo(void) {}
BYTE BCS_GetSerialNoByte(int i) { return BYTE_AT(serial, i); }
BYTE BCS_GetMacaddrByte(int i) { return BYTE_AT(mac, i); }
BYTE BCS_GetWlanAPMACAddress(int i) { return BYTE_AT(ap_mac, i); }
BYTE BCS_GetLibVersionByte(int i) { return BYTE_AT(lib_version, i); }
BYTE BCS_GetBCSVersionByte(int i) { return BYTE_AT(bcs_version, i); }
BYTE BCS_GetBatPcnt(void) { return 80; }
BYTE BCS_GetBatSts(void) { return 1; }
BYTE BCS_GetWLANSignal(void) { return 70; }
int BCS_GetWLANSignaldbm(void) { return -55; }
int BCS_GetWlanBeacons(void) { return 100; }
int BCS_GetWlanConnChannel(void) { return 6; }
BYTE BCS_GetScanEngineType(void) { return 1; }
