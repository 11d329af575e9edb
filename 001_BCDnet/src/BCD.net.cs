/*
 * Exposes a scanner device's native functions to managed callers and turns native byte and
 * character buffers into .NET strings. CBScanner forwards nearly every call unchanged to static
 * methods on BCS. The few methods that do more either check an integer range first, give the
 * native side a 1024-character StringBuilder to fill, append a NUL to outgoing strings, or copy a
 * NUL-terminated native buffer into a byte array. Scanned bytes follow one path: GetBuffer copies
 * them out of native memory, then ByteToStr hands them to BodyWindow.ByteToString, which converts
 * them one byte at a time up to the first zero. BodyWindow keeps its result and length in static
 * fields, so every instance and every caller shares and overwrites the same two values.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using Microsoft.WindowsCE.Forms;

namespace BCD.net
{
    /// <summary>
    /// Derives from the Windows CE MessageWindow, but the members used here are static conversion
    /// helpers that need no instance.
    /// </summary>
    class BodyWindow : Microsoft.WindowsCE.Forms.MessageWindow
    {
        /// <summary>
        /// Holds the last string built by ByteToString; it is reset to empty at the start of each
        /// call and keeps that call's result afterwards.
        /// </summary>
        static string m_StrBarCodeData;
        /// <summary>
        /// Counts the bytes before the first zero in the last array given to ByteToString, and
        /// serves as the Substring length at its end.
        /// </summary>
        static uint m_unLen;

        /// <summary>
        /// Returns the larger value as a byte. Convert.ToByte throws OverflowException when that
        /// value is outside 0 to 255, so max(300, 5) throws while max(200, 5) returns 200.
        /// </summary>
        public byte max(int a, int b)
        {
            return System.Convert.ToByte((a > b) ? a : b);
        }
        /// <summary>
        /// Applies the same conversion as max to the smaller value; min(-1, 10) throws because -1
        /// cannot become a byte.
        /// </summary>
        public byte min(int a, int b)
        {
            return System.Convert.ToByte((a < b) ? a : b);
        }
 
        ~BodyWindow()
        {
        }
        /// <summary>
        /// Turns one code into a one-character string through ASCIIEncoding, which decodes bytes
        /// above 127 as '?', so only 0 to 127 come back as themselves. Codes outside 0 to 255 throw
        /// ApplicationException, which a byte argument from ByteToString can never reach.
        /// </summary>
        static string Chr(int asciiCode)
        {
            if (asciiCode >= 0 && asciiCode <= 255)
            {
                System.Text.ASCIIEncoding asciiEncoding = new System.Text.ASCIIEncoding();
                byte[] byteArray = new byte[] { (byte)asciiCode };
                return asciiEncoding.GetString(byteArray, 0, 1);
            }
            else
            {
                throw new System.ApplicationException("ASCII Code is not valid.");
            }
        }
        /// <summary>
        /// Builds the string character by character, stops at the first zero byte and counts only
        /// the bytes before it. Example: {0x41, 0x42, 0x00, 0x43} appends "A", "B", then the NUL,
        /// breaks with m_unLen at 2 and returns "AB"; the 0x43 is never read. An array with no zero
        /// converts every byte, an empty array gives "", and a null array throws when foreach
        /// starts, which is what happens if GetBuffer's null is passed through ByteToStr.
        /// </summary>
        public static string ByteToString(byte[] InBytes)
        {
            m_StrBarCodeData = "";
            m_unLen = 0;
            foreach (byte ch in InBytes)
            {
                // The character is appended before the zero check, so the NUL itself lands in the
                // string and has to be cut off at the end.
                m_StrBarCodeData += Chr(ch).ToString();

                if (ch == 0)
                    break;

                // Incremented only after the zero check, so the NUL is never counted.
                m_unLen ++;
            }
            // Drops the trailing NUL appended above; when no zero was found, m_unLen equals the
            // string length and nothing is removed.
            m_StrBarCodeData = m_StrBarCodeData.Substring(0, (int)m_unLen);
            return m_StrBarCodeData;
        }
    }


    /// <summary>
    /// Thin pass-through over the static BCS calls. Instances hold no device state except the
    /// version string, so several instances drive the same scanner.
    /// </summary>
    public class CBScanner
    {        
        /// <summary>
        /// Returned as is by GetBCDVersion. It describes this wrapper and is never read from the
        /// device, unlike the version bytes fetched through BCS.
        /// </summary>
        private string strVersion = "V2.16";

        /// <summary>
        /// Construction makes no native call; InitBarcode and every other BCS call run only when
        /// their methods are invoked.
        /// </summary>
        public CBScanner()
        {
        }

        ~CBScanner()
        {
        }

        private void Initialize()
        {
        }

        /// <summary>
        /// Returns the static result of BodyWindow.ByteToString, so the same string also stays in
        /// BodyWindow's static field until the next conversion.
        /// </summary>
        public string ByteToStr(byte[] InBytes)
        {
            return BodyWindow.ByteToString(InBytes);
        }

        /// <summary>
        /// Returns true unconditionally without checking the native call's outcome; the other
        /// setters that end in return true after a call without a range check behave the same way.
        /// </summary>
        public bool SetBarcodeLed(byte LedStatus)
        {
            BCS.BCS_SetBCLed(LedStatus);
            return true;
        }
        public bool SetKeyPadLED(bool LedStatus)
        {
            BCS.BCS_SetKPLed(LedStatus);
            return true;
        }
        public bool SetBrightness(int light)
        {
            BCS.BCS_SetBKLight(light);
            return true;
        }
        public int GetBrightness()
        {
            return (BCS.BCS_GetBKLight());
        }
        public byte GetBatteryPercent()
        {
            return BCS.BCS_GetBatPcnt();
        }
        public byte GetBatteryStatus()
        {
            return BCS.BCS_GetBatSts();
        }
        /// <summary>
        /// Passes the index to the native side unchecked, so reading a full address takes one call
        /// per byte index.
        /// </summary>
        public byte GetMacAddressByte(int indxMac)
        {
            return BCS.BCS_GetMacaddrByte(indxMac);
        }
        /// <summary>
        /// Passes BATorAC through unchanged, as the matching setter and the suspend methods also
        /// do; its meaning is set on the native side.
        /// </summary>
        public byte GetBkLTimeOutVal(int BATorAC)
        {
            return BCS.BCS_GetBkLTimeOut(BATorAC);
        }
        public bool SetBkLTimeOutValue(int BATorAC, byte BKLTTimeoutSetIndex)
        {
            BCS.BCS_SetBkLTimeOut(BATorAC, BKLTTimeoutSetIndex);
            return true;
        }
        public byte GetSuspend(int BATorAC)
        {
            return BCS.BCS_GetSuspendTimeOut(BATorAC);
        }
        public bool SetSuspend(int BATorAC, byte SuspendTimeoutIndex)
        {
            BCS.BCS_SetSuspendTimeOut(BATorAC, SuspendTimeoutIndex);
            return true;
        }

        /// <summary>
        /// The string goes down as a bare char array with no terminator appended, unlike
        /// SetHotKeyInfo. A null strPrefix throws NullReferenceException before the native call.
        /// Always returns true; the native call gives no result back here.
        /// </summary>
        public bool SetPrefix(string strPrefix)
        {
            BCS.BCS_SetPrefix(strPrefix.ToCharArray());
            return true;
        }
        public string GetPrefix()
        {
            // The marshaller hands the builder's 1024-character capacity to the native call as a
            // writable buffer and rebuilds the string up to the first NUL on return. GetSuffix,
            // GetHotKeyInfo, GetBarcodeData and GetBarcodeType use the same pattern.
            StringBuilder pchPrefix = new StringBuilder(1024);
            BCS.BCS_GetPrefixCS(pchPrefix);
            return pchPrefix.ToString();
        }
        public string GetSuffix()
        {
            StringBuilder pchSuffix = new StringBuilder(1024);
            BCS.BCS_GetSuffixCS(pchSuffix);
            return pchSuffix.ToString();
        }
        /// <summary>
        /// Same handling as SetPrefix: no terminator is added, null throws before the native
        /// call, and the result is always true.
        /// </summary>
        public bool SetSuffix(string strSuffix)
        {
            BCS.BCS_SetSuffix(strSuffix.ToCharArray());
            return true;
        }

        public void OnVibrator()
        {
            BCS.BCS_OnVibrator();
        }
        public void OnSound()
        {
            BCS.BCS_OnSound();
        }
        /// <summary>
        /// Overwrites both ref strings with whatever the native call wrote, even when it wrote
        /// nothing, and always returns true.
        /// </summary>
        public bool GetHotKeyInfo(int iKeyID, ref string strKeyInfo, ref string strAppParm)
        {
            StringBuilder pchKeyInfo = new StringBuilder(1024);
            StringBuilder pchAppParm = new StringBuilder(1024);
            BCS.BCS_GetHotKey(iKeyID, pchKeyInfo, pchAppParm);
            strKeyInfo = pchKeyInfo.ToString();
            strAppParm = pchAppParm.ToString();
            return true;
        }
        public bool SetHotKeyInfo(int iKeyID, string strKeyInfo, string strAppParm)
        {
            // The explicit NUL gives the native side a terminated char array. A null argument
            // becomes "\0" here because string concatenation treats null as empty, so this method
            // does not throw on null the way SetPrefix does.
            strKeyInfo = strKeyInfo + '\0';
            strAppParm = strAppParm + '\0';

            BCS.BCS_SetHotKey(iKeyID, strKeyInfo.ToCharArray(), strAppParm.ToCharArray());
            // Saves right after setting one key, so setting several keys triggers one save per
            // key.
            BCS.BCS_SaveFnKeyFile();
            return true;
        }

        public bool SetTriggerTimeOut(int iVal)
        {
            // Accepts 3 to 10 inclusive; 2 or 11 return false and nothing reaches the native side.
            // The next four setters follow the same pattern with their own ranges.
            if (iVal < 3 || iVal > 10)
                return false;

            BCS.BCS_SetTriggerTimeOut(iVal);
            return true;
        }
        public int GetTriggerTimeOut()
        {
            return BCS.BCS_GetTriggerTimeOut();
        }
        public bool SetTerminateCode(int iVal)
        {
            // Accepts 0 to 3; for example, 4 returns false without a native call.
            if (iVal < 0 || iVal > 3)
                return false;

            BCS.BCS_SetTCode(iVal);
            return true;
        }
        public int GetTerminateCode()
        {
            return BCS.BCS_GetTCode();
        }
        public bool SetKeybdwedgeExKey(int iVal)
        {
            // Accepts 0 to 2 only; -1 or 3 return false.
            if (iVal > 2 || iVal < 0)
                return false;

            BCS.BCS_SetKeybdwedgeExKey(iVal);
            return true;
        }
        public int GetKeybdwedgeExKey()
        {
            return BCS.BCS_GetKeybdwedgeExKey();
        }
        public bool SetBeepTimes(int iVal)
        {
            // Accepts 0 to 3, the same range as SetTerminateCode.
            if (iVal > 3 || iVal < 0)
                return false;

            BCS.BCS_SetBeepTimes(iVal);
            return true;
        }
        public int GetBeepTimes()
        {
            return BCS.BCS_GetBeepTimes();
        }
        public bool SetAutoScanInterval(int iVal)
        {
            // Accepts 0 to 6. The getter below returns whatever the native side holds, with no
            // range check on the way back.
            if (iVal < 0 || iVal > 6)
                return false;

            BCS.BCS_SetAutoScanTimeInterval(iVal);
            return true;
        }
        public int GetAutoScanInterval()
        {
            return BCS.BCS_GetAutoScanTimeInterval();
        }

        /// <summary>
        /// Returns nothing to the caller, and any result of the native call is dropped here;
        /// individual serial bytes come from GetSerialNumberByte.
        /// </summary>
        public void GetSerialNumber()
        {
            BCS.BCS_GetSerialNo();
        }
        public byte GetSerialNumberByte(int iVal)
        {
            return BCS.BCS_GetSerialNoByte(iVal);
        }
        public byte GetWlanStatus()
        {
            return BCS.BCS_GetWLANStatus();
        }
        public void SetWlanOnOff(bool OnOffWlan)
        {
            BCS.BCS_SetWLANOnOff(OnOffWlan);
        }
        public byte GetWlanSignal()
        {
            return BCS.BCS_GetWLANSignal();
        }
        public byte GetLibraryVersionByte(int iVal)
        {
            return BCS.BCS_GetLibVersionByte(iVal);
        }
        public byte GetBCSVersionByte(int iVal)
        {
            return BCS.BCS_GetBCSVersionByte(iVal);
        }
        /// <summary>
        /// Reads the wrapper's own constant rather than the device, so the value does not change
        /// with whatever native library is installed.
        /// </summary>
        public string GetBCDVersion()
        {
            return strVersion;
        }
        /// <summary>
        /// Each symbology has a Get and Set pair that passes a single bool straight through.
        /// Nothing is cached here, so a Get always reflects what the native side reports at that
        /// moment.
        /// </summary>
        public bool GetUPCA()
        {
            return BCS.BCS_GETUPCA();
        }
        public bool GetUPCE()
        {
            return BCS.BCS_GETUPCE();
        }
        public bool GetUPCE1()
        {
            return BCS.BCS_GETUPCE1();
        }
        public bool GetEAN8()
        {
            return BCS.BCS_GETEAN8();
        }
        public bool GetEAN13()
        {
            return BCS.BCS_GETEAN13();
        }
        public bool GetBooklandEAN()
        {
            return BCS.BCS_GETBooklandEAN();
        }
        public bool GetCouponCode()
        {
            return BCS.BCS_GETCouponCode();
        }
        public bool GetCode128()
        {
            return BCS.BCS_GETCode128();
        }
        public bool GetUCCEAN128()
        {
            return BCS.BCS_GETUCCEAN128();
        }
        public bool GetISBT128()
        {
            return BCS.BCS_GETISBT128();
        }
        public bool GetCode39()
        {
            return BCS.BCS_GETCode39();
        }
        public bool GetTriopticCode39()
        {
            return BCS.BCS_GETTriopticCode39();
        }
        public bool GetCode93()
        {
            return BCS.BCS_GETCode93();
        }
        public bool GetCode11()
        {
            return BCS.BCS_GETCode11();
        }
        public bool GetInterleaved2of5()
        {
            return BCS.BCS_GETInterleaved2of5();
        }
        public bool GetDiscrete2of5()
        {
            return BCS.BCS_GETDiscrete2of5();
        }
        public bool GetChinese2of5()
        {
            return BCS.BCS_GETChinese2of5();
        }
        public bool GetCodabar()
        {
            return BCS.BCS_GETCodabar();
        }
        public bool GetMSI()
        {
            return BCS.BCS_GETMSI();
        }
        public bool GetRSS14()
        {
            return BCS.BCS_GETRSS14();
        }
        public bool GetRSSLimited()
        {
            return BCS.BCS_GETRSSLimited();
        }
        public bool GetRSSExpanded()
        {
            return BCS.BCS_GETRSSExpanded();
        }
        /// <summary>
        /// Forwards the flag and returns nothing, so the caller learns the resulting state only by
        /// calling the matching getter.
        /// </summary>
        public void SetUPCA(bool state)
        {
            BCS.BCS_SETUPCA(state);
        }
        public void SetUPCE(bool state)
        {
            BCS.BCS_SETUPCE(state);
        }
        public void SetUPCE1(bool state)
        {
            BCS.BCS_SETUPCE1(state);
        }
        public void SetEAN8(bool state)
        {
            BCS.BCS_SETEAN8(state);
        }
        public void SetEAN13(bool state)
        {
            BCS.BCS_SETEAN13(state);
        }
        public void SetBooklandEAN(bool state)
        {
            BCS.BCS_SETBooklandEAN(state);
        }
        public void SetCouponCode(bool state)
        {
            BCS.BCS_SETCouponCode(state);
        }
        public void SetCode128(bool state)
        {
            BCS.BCS_SETCode128(state);
        }
        public void SetUCCEAN128(bool state)
        {
            BCS.BCS_SETUCCEAN128(state);
        }
        public void SetISBT128(bool state)
        {
            BCS.BCS_SETISBT128(state);
        }
        public void SetCode39(bool state)
        {
            BCS.BCS_SETCode39(state);
        }
        public void SetTriopticCode39(bool state)
        {
            BCS.BCS_SETTriopticCode39(state);
        }
        public void SetCode93(bool state)
        {
            BCS.BCS_SETCode93(state);
        }
        public void SetCode11(bool state)
        {
            BCS.BCS_SETCode11(state);
        }
        public void SetInterleaved2of5(bool state)
        {
            BCS.BCS_SETInterleaved2of5(state);
        }
        public void SetDiscrete2of5(bool state)
        {
            BCS.BCS_SETDiscrete2of5(state);
        }
        public void SetChinese2of5(bool state)
        {
            BCS.BCS_SETChinese2of5(state);
        }
        public void SetCodabar(bool state)
        {
            BCS.BCS_SETCodabar(state);
        }
        public void SetMSI(bool state)
        {
            BCS.BCS_SETMSI(state);
        }
        public void SetRSS14(bool state)
        {
            BCS.BCS_SETRSS14(state);
        }
        public void SetRSSLimited(bool state)
        {
            BCS.BCS_SETRSSLimited(state);
        }
        public void SetRSSExpanded(bool state)
        {
            BCS.BCS_SETRSSExpanded(state);
        }
        /// <summary>
        /// Returns the native result directly, unlike the earlier setters that return a fixed true.
        /// </summary>
        public bool StartBarcodeScan()
        {
            return BCS.BCS_StartBarcodeScan();
        }
        public void StopBarcodeScan()
        {
            BCS.BCS_StopBarcodeScan();
        }
        public void AppControlBarcode(byte OnOff)
        {
            BCS.BCS_AppControlBarcode(OnOff);
        }
        public bool CheckAPPControlBarcodeNoUsed()
        {
            return BCS.BCS_CheckAPPControlBarcodeNoUsed();
        }
        public bool GetSoftwareHandshaking()
        {
            return BCS.BCS_GetSoftwareHandshaking();
        }
        public bool GetPacketFormat()
        {
            return BCS.BCS_GetPacketFormat();
        }
        public void SetSoftwareHandshaking(bool state)
        {
            BCS.BCS_SetSoftwareHandshaking(state);
        }
        public void SetPacketFormat(bool state)
        {
            BCS.BCS_SetPacketFormat(state);
        }
        /// <summary>
        /// Copies the native buffer up to and including its first NUL, so ByteToStr can turn the
        /// bytes into a string; a null buffer gives null.
        /// </summary>
        public byte[] GetBuffer()
        {
            // Stays null when the native pointer is zero, so callers get null rather than an empty
            // array.
            byte[] pbBarcodeData = null;
            IntPtr pBuffer = BCS.BCS_GetBuffer();
            if (pBuffer != IntPtr.Zero)
            {
                int iLen = 0;
                // Reads byte by byte from offset 0 until it meets a zero, so iLen ends as the
                // length before the terminator.
                while (Marshal.ReadByte(pBuffer, iLen) != 0)
                    iLen++;
                // The extra byte keeps the NUL in the copy. Example: native bytes 'A', 'B', 0 give
                // iLen 2 and a three-byte array, and ByteToString stops at that final zero.
                pbBarcodeData = new byte[iLen + 1];
                Marshal.Copy(pBuffer, pbBarcodeData, 0, iLen + 1);
            }
            return pbBarcodeData;
        }
        public bool InitBarcode()
        {
            return BCS.BCS_InitBarcode();
        }
        public bool CloseBarcode()
        {
            return BCS.BCS_CloseBarcode();
        }
        public string GetBarcodeData()
        {
            StringBuilder pchData = new StringBuilder(1024);
            BCS.BCS_GetBarcodeDataCS(pchData);
            return pchData.ToString();
        }
        public string GetBarcodeType()
        {
            StringBuilder pchType = new StringBuilder(1024);
            BCS.BCS_GetBarcodeTypeCS(pchType);
            return pchType.ToString();
        }
        public bool GetFnKey()
        {
            return BCS.BCS_GetFnKey();
        }
        /// <summary>
        /// Returns the native result, as do the other methods from here on that return a bool from
        /// BCS rather than a fixed true.
        /// </summary>
        public bool SetFnKey(bool fnOnOff)
        {
            return BCS.BCS_SetFnKey(fnOnOff);
        }
        public byte GetAlphaKey()
        {
            return BCS.BCS_GetAlphaKey();
        }
        public byte GetFN1Key()
        {
            return BCS.BCS_GetFN1Key();
        }
        public byte GetFN2Key()
        {
            return BCS.BCS_GetFN2Key();
        }
        public byte GetShiftKey()
        {
            return BCS.BCS_GetShiftKey();
        }
        public byte GetNumberMode()
        {
            return BCS.BCS_GetNumberMode();
        }
        /// <summary>
        /// Takes no argument, unlike SetAlphaMode and SetFuncMode, which pass a mode byte.
        /// </summary>
        public bool SetNumberMode()
        {
            return BCS.BCS_SetNumberMode();
        }
        public byte GetAlphaMode()
        {
            return BCS.BCS_GetAlphaMode();
        }
        public bool SetAlphaMode(byte keymode)
        {
            return BCS.BCS_SetAlphaMode(keymode);
        }
        public byte GetFuncMode()
        {
            return BCS.BCS_GetFuncMode();
        }
        public bool SetFuncMode(byte keymode)
        {
            return BCS.BCS_SetFuncMode(keymode);
        }
        public byte GetFunc1Mode()
        {
            return BCS.BCS_GetFunc1Mode();
        }
        public bool SetFunc1Mode(byte keymode)
        {
            return BCS.BCS_SetFunc1Mode(keymode);
        }
        public byte GetEnableAlphaStatus()
        {
            return BCS.BCS_GetEnableAlphaStatus();
        }
        public bool EnableAlphaKey(byte byValue)
        {
            return BCS.BCS_EnableAlphaKey(byValue);
        }
        public byte GetEnableFuncStatus()
        {
            return BCS.BCS_GetEnableFuncStatus();
        }
        public bool EnableFuncKey(byte byValue)
        {
            return BCS.BCS_EnableFuncKey(byValue);
        }
        public byte GetEnableFunc1Status()
        {
            return BCS.BCS_GetEnableFunc1Status();
        }
        public bool EnableFunc1Key(byte byValue)
        {
            return BCS.BCS_EnableFunc1Key(byValue);
        }
        public byte GetCodeIDCharacter()
        {
            return BCS.BCS_GetCodeIDCharacter();
        }
        public void SetCodeIDCharacter(byte state)
        {
            BCS.BCS_SetCodeIDCharacter(state);
        }
        public byte GetVibrator()
        {
            return BCS.BCS_GetVibrator();
        }
        public bool SetVibrator(byte byVibrate)
        {
            return BCS.BCS_SetVibrator(byVibrate);
        }
        /// <summary>
        /// Passes the handle as a 32-bit unsigned value; DeregAPHandle takes no argument.
        /// </summary>
        public bool RegAPHandle(uint hwndAP)
        {
            return BCS.BCS_RegAPHandle(hwndAP);
        }
        public bool DeregAPHandle()
        {
            return BCS.BCS_DeregAPHandle();
        }
        public void DisableSpecialKey(bool keystatus)
        {
            BCS.BCS_DisableSpecialKey(keystatus);
        }
        public bool SetScreenRotation(byte byEnable)
        {
            return BCS.BCS_SetScreenRotation(byEnable);
        }
        public bool SetKBLock(byte byEnable)
        {
            return BCS.BCS_SetKBLock(byEnable);
        }
        public byte GetBlueToothStatus()
        {
            return BCS.BCS_GetBlueToothStatus();
        }
        public void SetBlueToothOnOff(bool OnOffBT)
        {
            BCS.BCS_SetBlueToothOnOff(OnOffBT);
        }
        /// <summary>
        /// Both resets forward with no argument and return nothing to check.
        /// </summary>
        public void WarmReset()
        {
            BCS.BCS_WarmReset();
        }
        public void ColdReset()
        {
            BCS.BCS_ColdReset();
        }
        public bool ReInitBarcode()
        {
            return BCS.BCS_ReInitBarcode();
        }
        /// <summary>
        /// The beacon count and the channel come back as 64-bit values, while the dBm signal below
        /// is an int.
        /// </summary>
        public Int64 GetWlanBeacons()
        {
            return BCS.BCS_GetWlanBeacons();
        }
        public Int64 GetWlanChannel()
        {
            return BCS.BCS_GetWlanConnChannel();
        }
        public int GetWLANSignaldbm()
        {
            return BCS.BCS_GetWLANSignaldbm();
        }
        public byte GetWlanAPMACAddressByte(int indxMac)
        {
            return BCS.BCS_GetWlanAPMACAddress(indxMac);
        }
        public bool GetBCSettings()
        {
            return BCS.BCS_GetBCSettings();
        }
        public void UpdateBCSettings()
        {
            BCS.BCS_UpdateBCSettings();
        }
        public void SetDefault()
        {
            BCS.BCS_SetDefault();
        }
        public void CleanBarcodeData()
        {
            BCS.BCS_CleanBarcodeData();
        }
        /// <summary>
        /// Returns the native result for the continuous-mode switch, while SetLaserOnOFF below
        /// takes no argument and returns nothing.
        /// </summary>
        public bool SetContinueModeOnOff(bool ON_OFF)
        {
            return BCS.BCS_SetContinueModeOnOff(ON_OFF);
        }
        public void SetLaserOnOFF()
        {
            BCS.BCS_SetLaserOnOFF();
        }
        public bool CheckNetworkStat()
        {
            return BCS.BCS_CheckNetworkStat();
        }
        public bool GetWlanPowerStatus()
        {
            return BCS.BCS_GetWlanPowerStatus();
        }
        public bool ConnectWlan()
        {
            return BCS.BCS_ConnectWlan();
        }
        public byte GetScanEngineType()
        {
            return BCS.BCS_GetScanEngineType();
        }
        public bool SetUSBSwitch(byte bySW)
        {
            return BCS.BCS_SetUSBSwitch(bySW);
        }
        public byte GetUSBSwitch()
        {
            return BCS.BCS_GetUSBSwitch();
        }

        /// <summary>
        /// The remaining Set and Get pairs follow the same bool pass-through as the earlier
        /// symbologies, with nothing cached on the managed side.
        /// </summary>
        public void SetMaxicode(bool state)
        {
            BCS.BCS_SETMaxicode(state);
        }
        public bool GetMaxicode()
        {
            return BCS.BCS_GETMaxicode();
        }

        public void SetAztec(bool state)
        {
            BCS.BCS_SETAztec(state);
        }
        public bool GetAztec()
        {
            return BCS.BCS_GETAztec();
        }

        public void SetPDF417(bool state)
        {
            BCS.BCS_SETPDF417(state);
        }
        public bool GetPDF417()
        {
            return BCS.BCS_GETPDF417();
        }

        public void SetQRCode(bool state)
        {
            BCS.BCS_SETQRCode(state);
        }
        public bool GetQRCode()
        {
            return BCS.BCS_GETQRCode();
        }

        public void SetUKPostal(bool state)
        {
            BCS.BCS_SETUKPostal(state);
        }
        public bool GetUKPostal()
        {
            return BCS.BCS_GETUKPostal();
        }

        public void SetUSPostnet(bool state)
        {
            BCS.BCS_SETUSPostnet(state);
        }
        public bool GetUSPostnet()
        {
            return BCS.BCS_GETUSPostnet();
        }

        public void SetMicroPDF417(bool state)
        {
            BCS.BCS_SETMicroPDF417(state);
        }
        public bool GetMicroPDF417()
        {
            return BCS.BCS_GETMicroPDF417();
        }

        public void SetMicroQR(bool state)
        {
            BCS.BCS_SETMicroQR(state);
        }
        public bool GetMicroQR()
        {
            return BCS.BCS_GETMicroQR();
        }

        public void SetMatrix2of5(bool state)
        {
            BCS.BCS_SETMatrix2of5(state);
        }
        public bool GetMatrix2of5()
        {
            return BCS.BCS_GETMatrix2of5();
        }

        public void SetDataMatrix(bool state)
        {
            BCS.BCS_SETDataMatrix(state);
        }
        public bool GetDataMatrix()
        {
            return BCS.BCS_GETDataMatrix();
        }

        public void SetIATA(bool state)
        {
            BCS.BCS_SETIATA(state);
        }
        public bool GetIATA()
        {
            return BCS.BCS_GETIATA();
        }

        public void SetCode4(bool state)
        {
            BCS.BCS_SETCode4(state);
        }
        public bool GetCode4()
        {
            return BCS.BCS_GETCode4();
        }

        public void SetKoreaCode35(bool state)
        {
            BCS.BCS_SETKoreaCode35(state);
        }
        public bool GetKoreaCode35()
        {
            return BCS.BCS_GETKoreaCode35();
        }

        public void SetGTIN(bool state)
        {
            BCS.BCS_SETGTIN(state);
        }
        public bool GetGTIN()
        {
            return BCS.BCS_GETGTIN();
        }

        public void SetUPCEAN25(bool state)
        {
            BCS.BCS_SETUPCEAN25(state);
        }
        public bool GetUPCEAN25()
        {
            return BCS.BCS_GETUPCEAN25();
        }
    }
}
