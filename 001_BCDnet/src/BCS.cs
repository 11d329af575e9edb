/*
 * Exposes the functions of the native BCS.dll library to managed code as static P/Invoke
 * declarations, with no managed logic between the caller and the native code. Each method is bound
 * by its EntryPoint string to one export. The runtime loads the library and resolves the export on
 * first call, so a missing DLL or export shows up then, as DllNotFoundException or
 * EntryPointNotFoundException, rather than at startup. Settings live only on the native side and
 * the class holds no fields, so many features appear as Get/Set pairs over the same native value.
 * Text comes out through caller-sized StringBuilder buffers and goes in through char arrays.
 */
using System.Text;
using System.Runtime.InteropServices;

namespace BCD.net
{
	/// <summary>
	/// Every member is static extern, so callers use the class name directly and an instance is
	/// never needed.
	/// </summary>
	public class BCS
	{
		/// <summary>
		/// Both StringBuilder arguments are output buffers: the marshaler hands native code a
		/// buffer sized by each builder's Capacity and copies it back up to the first null. The
		/// caller must size them before the call; for example, new StringBuilder(64) gives the
		/// native side room for 64 characters.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetHotKey")]
		public static extern void BCS_GetHotKey(int iKeyID, StringBuilder keyInfo, StringBuilder appParm);

		/// <summary>
		/// A char[] is passed as a plain array and the marshaler adds no terminating null, so any
		/// terminator the native side reads has to be placed in the array by the caller.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetHotKey")]
		public static extern void BCS_SetHotKey(int iKeyID, char[] keyInfo, char[] appParm);

		/// <summary>
		/// The managed name differs from the export it calls, and the EntryPoint string alone
		/// decides which export that is. Renaming the method is harmless; editing EntryPoint
		/// changes which native function runs.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetKeybdMessageKey")]
		public static extern int BCS_GetKeybdwedgeExKey();

		/// <summary>
		/// Writes the value read by the method above, through the export named in EntryPoint rather
		/// than one matching the managed name.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetKeybdMessageKey")]
		public static extern void BCS_SetKeybdwedgeExKey(int iVal);

		/// <summary>
		/// Timeout values cross as raw ints; nothing here checks units or range, so any limits are
		/// enforced, or not, by the native library.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetTriggerTimeOut")]
		public static extern int BCS_GetTriggerTimeOut();

		[DllImport("BCS.dll", EntryPoint="BCS_SetTriggerTimeOut")]
		public static extern void BCS_SetTriggerTimeOut(int iVal);

		/// <summary>
		/// Read and write the same native integer setting; the managed side passes the value
		/// through unchanged.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetTCode")]
		public static extern int BCS_GetTCode();

		[DllImport("BCS.dll", EntryPoint="BCS_SetTCode")]
		public static extern void BCS_SetTCode(int iVal);

		/// <summary>
		/// The beep count is passed as a raw int with no managed bounds check.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetBeepTimes")]
		public static extern int BCS_GetBeepTimes();

		[DllImport("BCS.dll", EntryPoint="BCS_SetBeepTimes")]
		public static extern void BCS_SetBeepTimes(int iVal);

		/// <summary>
		/// The interval is a raw int whose unit is defined by the native library.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetAutoScanTimeInterval")]
		public static extern int BCS_GetAutoScanTimeInterval();

		[DllImport("BCS.dll", EntryPoint="BCS_SetAutoScanTimeInterval")]
		public static extern void BCS_SetAutoScanTimeInterval(int iVal);

		/// <summary>
		/// Fills a caller-sized StringBuilder, as with the hot-key getter, so Capacity must be set
		/// first or the text is cut to fit.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetPrefixCS")]
		public static extern void BCS_GetPrefixCS(StringBuilder prefix);

		/// <summary>
		/// Calls the export BCS_BCSetPrefix, not BCS_SetPrefix. The char array goes in unterminated
		/// unless the caller adds the null.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_BCSetPrefix")]
		public static extern void BCS_SetPrefix(char[] szVal);

		/// <summary>
		/// Same buffer rule as the prefix getter: size the StringBuilder before calling.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetSuffixCS")]
		public static extern void BCS_GetSuffixCS(StringBuilder suffix);

		/// <summary>
		/// Bound to BCS_BCSetSuffix, mirroring the prefix setter's naming and its char[] rule.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_BCSetSuffix")]
		public static extern void BCS_SetSuffix(char[] szVal);

		/// <summary>
		/// Takes no arguments and returns nothing, so any effect it has stays on the native side.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetSerialNo")]
		public static extern void BCS_GetSerialNo();

		/// <summary>
		/// Returns one byte per call, selected by the index; reading a multi-byte value means one
		/// call per position. The valid index range is set natively.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetSerialNoByte")]
		public static extern byte BCS_GetSerialNoByte(int i);

		/// <summary>
		/// The status comes back as a raw byte, with its values defined by the native library.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetWLANStatus")]
		public static extern byte BCS_GetWLANStatus();

		/// <summary>
		/// The C# bool is marshaled with the default rules, so the native parameter must match that
		/// representation.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetWLANOnOff")]
		public static extern void BCS_SetWLANOnOff(bool OnOffWlan);

		/// <summary>
		/// Returns the signal as a byte; the signed dBm reading further down returns an int
		/// instead.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetWLANSignal")]
		public static extern byte BCS_GetWLANSignal();

		/// <summary>
		/// Version numbers are read one byte per index, like the serial number.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetLibVersionByte")]
		public static extern byte BCS_GetLibVersionByte(int i);
		
		[DllImport("BCS.dll", EntryPoint="BCS_GetBCSVersionByte")]
		public static extern byte BCS_GetBCSVersionByte(int i);
		
		/// <summary>
		/// Start of the symbology getters, one per code type. Each returns whether the native
		/// library reports that type as on. Each has a matching setter below taking the same name.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GETUPCA")]
		public static extern bool BCS_GETUPCA();

		[DllImport("BCS.dll", EntryPoint="BCS_GETUPCE")]
		public static extern bool BCS_GETUPCE();

		[DllImport("BCS.dll", EntryPoint="BCS_GETUPCE1")]
		public static extern bool BCS_GETUPCE1();

		[DllImport("BCS.dll", EntryPoint="BCS_GETEAN8")]
		public static extern bool BCS_GETEAN8();

		[DllImport("BCS.dll", EntryPoint="BCS_GETEAN13")]
		public static extern bool BCS_GETEAN13();

		[DllImport("BCS.dll", EntryPoint="BCS_GETBooklandEAN")]
		public static extern bool BCS_GETBooklandEAN();

		[DllImport("BCS.dll", EntryPoint="BCS_GETCouponCode")]
		public static extern bool BCS_GETCouponCode();

		[DllImport("BCS.dll", EntryPoint="BCS_GETCode128")]
		public static extern bool BCS_GETCode128();

		[DllImport("BCS.dll", EntryPoint="BCS_GETUCCEAN128")]
		public static extern bool BCS_GETUCCEAN128();

		[DllImport("BCS.dll", EntryPoint="BCS_GETISBT128")]
		public static extern bool BCS_GETISBT128();

		[DllImport("BCS.dll", EntryPoint="BCS_GETCode39")]
		public static extern bool BCS_GETCode39();

		[DllImport("BCS.dll", EntryPoint="BCS_GETTriopticCode39")]
		public static extern bool BCS_GETTriopticCode39();

		[DllImport("BCS.dll", EntryPoint="BCS_GETCode93")]
		public static extern bool BCS_GETCode93();

		[DllImport("BCS.dll", EntryPoint="BCS_GETCode11")]
		public static extern bool BCS_GETCode11();

		[DllImport("BCS.dll", EntryPoint="BCS_GETInterleaved2of5")]
		public static extern bool BCS_GETInterleaved2of5();

		[DllImport("BCS.dll", EntryPoint="BCS_GETDiscrete2of5")]
		public static extern bool BCS_GETDiscrete2of5();

		[DllImport("BCS.dll", EntryPoint="BCS_GETChinese2of5")]
		public static extern bool BCS_GETChinese2of5();

		[DllImport("BCS.dll", EntryPoint="BCS_GETCodabar")]
		public static extern bool BCS_GETCodabar();

		[DllImport("BCS.dll", EntryPoint="BCS_GETMSI")]
		public static extern bool BCS_GETMSI();

		[DllImport("BCS.dll", EntryPoint="BCS_GETRSS14")]
		public static extern bool BCS_GETRSS14();

		[DllImport("BCS.dll", EntryPoint="BCS_GETRSSLimited")]
		public static extern bool BCS_GETRSSLimited();

		[DllImport("BCS.dll", EntryPoint="BCS_GETRSSExpanded")]
		public static extern bool BCS_GETRSSExpanded();

		/// <summary>
		/// Symbology setters, each switching one code type by a bool. They return nothing, so the
		/// only way to confirm a change is to call the matching getter.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SETUPCA")]
		public static extern void BCS_SETUPCA(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETUPCE")]
		public static extern void BCS_SETUPCE(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETUPCE1")]
		public static extern void BCS_SETUPCE1(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETEAN8")]
		public static extern void BCS_SETEAN8(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETEAN13")]
		public static extern void BCS_SETEAN13(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETBooklandEAN")]
		public static extern void BCS_SETBooklandEAN(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETCouponCode")]
		public static extern void BCS_SETCouponCode(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETCode128")]
		public static extern void BCS_SETCode128(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETUCCEAN128")]
		public static extern void BCS_SETUCCEAN128(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETISBT128")]
		public static extern void BCS_SETISBT128(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETCode39")]
		public static extern void BCS_SETCode39(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETTriopticCode39")]
		public static extern void BCS_SETTriopticCode39(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETCode93")]
		public static extern void BCS_SETCode93(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETCode11")]
		public static extern void BCS_SETCode11(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETInterleaved2of5")]
		public static extern void BCS_SETInterleaved2of5(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETDiscrete2of5")]
		public static extern void BCS_SETDiscrete2of5(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETChinese2of5")]
		public static extern void BCS_SETChinese2of5(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETCodabar")]
		public static extern void BCS_SETCodabar(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETMSI")]
		public static extern void BCS_SETMSI(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETRSS14")]
		public static extern void BCS_SETRSS14(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETRSSLimited")]
		public static extern void BCS_SETRSSLimited(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SETRSSExpanded")]
		public static extern void BCS_SETRSSExpanded(bool state);
		
		/// <summary>
		/// The BC LED takes a byte while the KP LED takes a bool, so the two are not
		/// interchangeable even though both set a LED state.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetBCLed")]
		public static extern void BCS_SetBCLed(byte LedStatus);

		[DllImport("BCS.dll", EntryPoint="BCS_SetKPLed")]
		public static extern void BCS_SetKPLed(bool LedStatus);

		/// <summary>
		/// Backlight level crosses as an int in both directions; the range is defined natively.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetBKLight")]
		public static extern void BCS_SetBKLight(int light);

		[DllImport("BCS.dll", EntryPoint="BCS_GetBKLight")]
		public static extern int BCS_GetBKLight();

		/// <summary>
		/// Battery percentage and battery status are separate byte reads with no managed
		/// interpretation.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetBatPcnt")]
		public static extern byte BCS_GetBatPcnt();

		[DllImport("BCS.dll", EntryPoint="BCS_GetBatSts")]
		public static extern byte BCS_GetBatSts();

		/// <summary>
		/// One byte of the MAC address per call, chosen by index. A full six-byte address takes six
		/// calls, and the index base is set natively.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetMacaddrByte")]
		public static extern byte BCS_GetMacaddrByte(int idxMac);

		/// <summary>
		/// BATorAC selects which power-source profile is read; the result is a byte index, not a
		/// time.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetBkLTimeOut")]
		public static extern byte BCS_GetBkLTimeOut(int BATorAC);

		/// <summary>
		/// Writes a timeout index for the chosen profile and returns a bool reported by the native
		/// call.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetBkLTimeOut")]
		public static extern bool BCS_SetBkLTimeOut(int BATorAC, byte BKLTTimeoutIndex);

		/// <summary>
		/// Same selector and index scheme as the backlight timeout pair above.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetSuspendTimeOut")]
		public static extern byte BCS_GetSuspendTimeOut(int BATorAC);

		[DllImport("BCS.dll", EntryPoint="BCS_SetSuspendTimeOut")]
		public static extern bool BCS_SetSuspendTimeOut(int BATorAC, byte SuspendTimeoutIndex);

		/// <summary>
		/// Takes no arguments, so whatever it saves comes from state already held natively, such as
		/// values set through the calls above.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SaveFnKeyFile")]
		public static extern void BCS_SaveFnKeyFile();

		/// <summary>
		/// Starting a scan reports a bool while stopping reports nothing, so only the start can be
		/// checked from managed code.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_StartBarcodeScan")]
		public static extern bool BCS_StartBarcodeScan();

		[DllImport("BCS.dll", EntryPoint="BCS_StopBarcodeScan")]
		public static extern void BCS_StopBarcodeScan();

		/// <summary>
		/// Takes the on/off choice as a byte rather than a bool, unlike most switches here.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_AppControlBarcode")]
		public static extern void BCS_AppControlBarcode(byte OnOff);

		[DllImport("BCS.dll", EntryPoint="BCS_CheckAPPControlBarcodeNoUsed")]
		public static extern bool BCS_CheckAPPControlBarcodeNoUsed();

		/// <summary>
		/// Handshaking and packet format are bool getters paired with bool setters further down.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetSoftwareHandshaking")]
		public static extern bool BCS_GetSoftwareHandshaking();

		[DllImport("BCS.dll", EntryPoint="BCS_GetPacketFormat")]
		public static extern bool BCS_GetPacketFormat();

		[DllImport("BCS.dll", EntryPoint="BCS_SetSoftwareHandshaking")]
		public static extern void BCS_SetSoftwareHandshaking(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_SetPacketFormat")]
		public static extern void BCS_SetPacketFormat(bool state);

		/// <summary>
		/// Returns a raw native pointer. The marshaler neither copies nor frees what it points to,
		/// so reading it needs Marshal calls, and its length is not known from here.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetBuffer")]
		public static extern System.IntPtr BCS_GetBuffer();

		/// <summary>
		/// Initialise and close both return a bool, so callers can tell whether the native step
		/// succeeded.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_InitBarcode")]
		public static extern bool BCS_InitBarcode();
		
		[DllImport("BCS.dll", EntryPoint="BCS_CloseBarcode")]
		public static extern bool BCS_CloseBarcode();

		/// <summary>
		/// Scan data and code type are copied into caller-sized StringBuilders. A buffer smaller
		/// than the data yields truncated text.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetBarcodeDataCS")]
		public static extern void BCS_GetBarcodeDataCS(StringBuilder data);

		[DllImport("BCS.dll", EntryPoint="BCS_GetBarcodeTypeCS")]
		public static extern void BCS_GetBarcodeTypeCS(StringBuilder type);

		/// <summary>
		/// The setter returns a bool as well as taking one, unlike the void symbology setters.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetFnKey")]
		public static extern bool BCS_GetFnKey();

		[DllImport("BCS.dll", EntryPoint="BCS_SetFnKey")]
		public static extern bool BCS_SetFnKey(bool fnOnOff);

		/// <summary>
		/// These key reads each return a raw byte state defined by the native library.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetAlphaKey")]
		public static extern byte BCS_GetAlphaKey();

		[DllImport("BCS.dll", EntryPoint="BCS_GetFN1Key")]
		public static extern byte BCS_GetFN1Key();

		[DllImport("BCS.dll", EntryPoint="BCS_GetFN2Key")]
		public static extern byte BCS_GetFN2Key();

		[DllImport("BCS.dll", EntryPoint="BCS_GetShiftKey")]
		public static extern byte BCS_GetShiftKey();

		[DllImport("BCS.dll", EntryPoint="BCS_GetNumberMode")]
		public static extern byte BCS_GetNumberMode();

		/// <summary>
		/// Unlike the other mode setters, this one takes no argument, so the mode it sets is chosen
		/// natively.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetNumberMode")]
		public static extern bool BCS_SetNumberMode();

		[DllImport("BCS.dll", EntryPoint="BCS_GetAlphaMode")]
		public static extern byte BCS_GetAlphaMode();

		/// <summary>
		/// Alpha, Func and Func1 modes each pair a byte getter with a byte setter that returns a
		/// bool.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetAlphaMode")]
		public static extern bool BCS_SetAlphaMode(byte keymode);

		[DllImport("BCS.dll", EntryPoint="BCS_GetFuncMode")]
		public static extern byte BCS_GetFuncMode();

		[DllImport("BCS.dll", EntryPoint="BCS_SetFuncMode")]
		public static extern bool BCS_SetFuncMode(byte keymode);

		[DllImport("BCS.dll", EntryPoint="BCS_GetFunc1Mode")]
		public static extern byte BCS_GetFunc1Mode();

		[DllImport("BCS.dll", EntryPoint="BCS_SetFunc1Mode")]
		public static extern bool BCS_SetFunc1Mode(byte keymode);

		[DllImport("BCS.dll", EntryPoint="BCS_GetEnableAlphaStatus")]
		public static extern byte BCS_GetEnableAlphaStatus();

		/// <summary>
		/// Enable calls take a byte value and return a bool; the matching status getters read the
		/// value back.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_EnableAlphaKey")]
		public static extern bool BCS_EnableAlphaKey(byte byValue);

		[DllImport("BCS.dll", EntryPoint="BCS_GetEnableFuncStatus")]
		public static extern byte BCS_GetEnableFuncStatus();

		[DllImport("BCS.dll", EntryPoint="BCS_EnableFuncKey")]
		public static extern bool BCS_EnableFuncKey(byte byValue);

		[DllImport("BCS.dll", EntryPoint="BCS_GetEnableFunc1Status")]
		public static extern byte BCS_GetEnableFunc1Status();

		[DllImport("BCS.dll", EntryPoint="BCS_EnableFunc1Key")]
		public static extern bool BCS_EnableFunc1Key(byte byValue);

		[DllImport("BCS.dll", EntryPoint="BCS_GetCodeIDCharacter")]
		public static extern byte BCS_GetCodeIDCharacter();

		/// <summary>
		/// The code-ID setting is a byte in both directions, and its setter returns nothing.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetCodeIDCharacter")]
		public static extern void BCS_SetCodeIDCharacter(byte state);

		[DllImport("BCS.dll", EntryPoint="BCS_GetVibrator")]
		public static extern byte BCS_GetVibrator();

		/// <summary>
		/// Setting the vibrator returns a bool, and the getter reads the stored byte back.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetVibrator")]
		public static extern bool BCS_SetVibrator(byte byVibrate);

		/// <summary>
		/// The window handle crosses as a uint. Deregistering takes no handle, so it acts on
		/// whatever registration the native side holds.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_RegAPHandle")]
		public static extern bool BCS_RegAPHandle(uint hwndAP);

		[DllImport("BCS.dll", EntryPoint="BCS_DeregAPHandle")]
		public static extern bool BCS_DeregAPHandle();

		/// <summary>
		/// A single bool argument chooses the special-key state.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_DisableSpecialKey")]
		public static extern void BCS_DisableSpecialKey(bool keystatus);

		/// <summary>
		/// Screen rotation and keyboard lock take a byte flag and return a bool.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetScreenRotation")]
		public static extern bool BCS_SetScreenRotation(byte byEnable);

		[DllImport("BCS.dll", EntryPoint="BCS_SetKBLock")]
		public static extern bool BCS_SetKBLock(byte byEnable);

		/// <summary>
		/// Bluetooth mirrors the WLAN pair: a byte status read and a bool on/off switch.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetBlueToothStatus")]
		public static extern byte BCS_GetBlueToothStatus();

		[DllImport("BCS.dll", EntryPoint="BCS_SetBlueToothOnOff")]
		public static extern void BCS_SetBlueToothOnOff(bool OnOffBT);

		/// <summary>
		/// Both resets take no arguments and return nothing, so no result reaches the caller.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_WarmReset")]
		public static extern void BCS_WarmReset();

		[DllImport("BCS.dll", EntryPoint="BCS_ColdReset")]
		public static extern void BCS_ColdReset();

		/// <summary>
		/// Returns a bool, like the initialise and close calls.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_ReInitBarcode")]
		public static extern bool BCS_ReInitBarcode();

		/// <summary>
		/// Beacon count and connected channel come back as plain ints.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetWlanBeacons")]
		public static extern int BCS_GetWlanBeacons();

		[DllImport("BCS.dll", EntryPoint="BCS_GetWlanConnChannel")]
		public static extern int BCS_GetWlanConnChannel();

		/// <summary>
		/// Signal strength as an int in dBm, the signed counterpart to the byte signal read above.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetWLANSignaldbm")]
		public static extern int BCS_GetWLANSignaldbm();

		/// <summary>
		/// Reads the access point's MAC one byte per index, like the device MAC read.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetWlanAPMACAddress")]
		public static extern byte BCS_GetWlanAPMACAddress(int indxMac);

		/// <summary>
		/// Triggers vibration or sound with no arguments, independent of the stored vibrator
		/// setting.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_OnVibrator")]
		public static extern void BCS_OnVibrator();

		[DllImport("BCS.dll", EntryPoint="BCS_OnSound")]
		public static extern void BCS_OnSound();

		/// <summary>
		/// Settings load and update take no arguments, so the data they move stays inside the
		/// native library.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetBCSettings")]
		public static extern bool BCS_GetBCSettings();

		[DllImport("BCS.dll", EntryPoint="BCS_UpdateBCSettings")]
		public static extern void BCS_UpdateBCSettings();

		/// <summary>
		/// Takes no arguments; what counts as default is decided natively.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetDefault")]
		public static extern void BCS_SetDefault();

		/// <summary>
		/// Takes no arguments; any buffer it acts on is native-side state, not the StringBuilders
		/// passed to the getters.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_CleanBarcodeData")]
		public static extern void BCS_CleanBarcodeData();

		/// <summary>
		/// Takes the mode as a bool and returns a bool from the native call.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetContinueModeOnOff")]
		public static extern bool BCS_SetContinueModeOnOff(bool ON_OFF);

		/// <summary>
		/// Takes no argument, so managed code cannot choose the laser state through this call.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetLaserOnOFF")]
		public static extern void BCS_SetLaserOnOFF();

		/// <summary>
		/// Network and WLAN power checks each return a bool reported by the native library.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_CheckNetworkStat")]
		public static extern bool BCS_CheckNetworkStat();

		[DllImport("BCS.dll", EntryPoint="BCS_GetWlanPowerStatus")]
		public static extern bool BCS_GetWlanPowerStatus();

		/// <summary>
		/// Connecting returns a bool and takes no network details, so those must already be
		/// configured natively.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_ConnectWlan")]
		public static extern bool BCS_ConnectWlan();

		/// <summary>
		/// The engine type comes back as a raw byte defined natively.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_GetScanEngineType")]
		public static extern byte BCS_GetScanEngineType();

		/// <summary>
		/// The USB switch sets a byte and returns a bool; its getter reads the byte back.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SetUSBSwitch")]
		public static extern bool BCS_SetUSBSwitch(byte bySW);

		[DllImport("BCS.dll", EntryPoint="BCS_GetUSBSwitch")]
		public static extern byte BCS_GetUSBSwitch();

		/// <summary>
		/// Further symbologies follow the same bool switch-and-read pattern, but this block lists
		/// each setter before its getter.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SETMaxicode")]
		public static extern void BCS_SETMaxicode(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETMaxicode")]
		public static extern bool BCS_GETMaxicode();

		[DllImport("BCS.dll", EntryPoint="BCS_SETAztec")]
		public static extern void BCS_SETAztec(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETAztec")]
		public static extern bool BCS_GETAztec();

		[DllImport("BCS.dll", EntryPoint="BCS_SETPDF417")]
		public static extern void BCS_SETPDF417(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETPDF417")]
		public static extern bool BCS_GETPDF417();

		[DllImport("BCS.dll", EntryPoint="BCS_SETQRCode")]
		public static extern void BCS_SETQRCode(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETQRCode")]
		public static extern bool BCS_GETQRCode();

		[DllImport("BCS.dll", EntryPoint="BCS_SETUKPostal")]
		public static extern void BCS_SETUKPostal(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETUKPostal")]
		public static extern bool BCS_GETUKPostal();

		[DllImport("BCS.dll", EntryPoint="BCS_SETUSPostnet")]
		public static extern void BCS_SETUSPostnet(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETUSPostnet")]
		public static extern bool BCS_GETUSPostnet();

		[DllImport("BCS.dll", EntryPoint="BCS_SETMicroPDF417")]
		public static extern void BCS_SETMicroPDF417(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETMicroPDF417")]
		public static extern bool BCS_GETMicroPDF417();

		[DllImport("BCS.dll", EntryPoint="BCS_SETMicroQR")]
		public static extern void BCS_SETMicroQR(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETMicroQR")]
		public static extern bool BCS_GETMicroQR();

		[DllImport("BCS.dll", EntryPoint="BCS_SETMatrix2of5")]
		public static extern void BCS_SETMatrix2of5(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETMatrix2of5")]
		public static extern bool BCS_GETMatrix2of5();

		[DllImport("BCS.dll", EntryPoint="BCS_SETDataMatrix")]
		public static extern void BCS_SETDataMatrix(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETDataMatrix")]
		public static extern bool BCS_GETDataMatrix();

		[DllImport("BCS.dll", EntryPoint="BCS_SETIATA")]
		public static extern void BCS_SETIATA(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETIATA")]
		public static extern bool BCS_GETIATA();

		[DllImport("BCS.dll", EntryPoint="BCS_SETCode4")]
		public static extern void BCS_SETCode4(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETCode4")]
		public static extern bool BCS_GETCode4();

		[DllImport("BCS.dll", EntryPoint="BCS_SETKoreaCode35")]
		public static extern void BCS_SETKoreaCode35(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETKoreaCode35")]
		public static extern bool BCS_GETKoreaCode35();

		/// <summary>
		/// GTIN and UPC/EAN 2/5 close out the same pattern, with void setters and bool getters.
		/// </summary>
		[DllImport("BCS.dll", EntryPoint="BCS_SETGTIN")]
		public static extern void BCS_SETGTIN(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETGTIN")]
		public static extern bool BCS_GETGTIN();

		[DllImport("BCS.dll", EntryPoint="BCS_SETUPCEAN25")]
		public static extern void BCS_SETUPCEAN25(bool state);

		[DllImport("BCS.dll", EntryPoint="BCS_GETUPCEAN25")]
		public static extern bool BCS_GETUPCEAN25();
	}
}
