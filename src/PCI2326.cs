using System;
using System.Runtime.InteropServices;

namespace Sys
{
    /// <summary>
    /// Static holder for the native driver entry points and the numeric codes they take. Every call
    /// resolves to the exported function of the same name in PCI2326_32.DLL. Most device calls need
    /// the handle from PCI2326_CreateDevice as their first argument, and the error check differs by
    /// call: -1 for the status-returning ones, and for PCI2326_CreateDevice the handle value
    /// itself.
    /// </summary>
    public class PCI2326
    {
        /// <summary>
        /// Filled by PCI2326_GetDeviceIntSrc through a ref argument, so the field order and the
        /// sequential layout must match the native structure. Reordering the fields or changing
        /// their width would shift which interrupt source lands in which field.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        public struct PCI2326_STATUS_INT
        {
            /// <summary>
            /// Four-byte flag for the CNT11 interrupt source. Test it separately from bEXTINT,
            /// because both sources can be set in the same read.
            /// </summary>
            public Int32 bCNT11INT;
            /// <summary>
            /// Four-byte flag for the external interrupt source. Nonzero means this source is
            /// reported.
            /// </summary>
            public Int32 bEXTINT;
        }

        #region PCI2326 API
        /********************//**
        * @fn	PCI2326_CreateDevice       (uint ulDeviceID)
        * @note	Creates a device access object using the device ID
        * @param uint ulDeviceID - [in] Device Id for the desired device
        *				0 - Uses the first available device of the type.
        *				[IO Card #] - Use the specific device where IO Card # is the # on the device label.
        * @pre	IO device is installed
        * @post	Notes on what you should do after this function call...
        * @return handle which is used for subsequent accesses
        * @retval	-1 if error occurred
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern IntPtr PCI2326_CreateDevice(int DeviceID);

        /********************//**
        * @fn	PCI2326_GetDeviceCount(HANDLE hDevice)
        * @note	Get the number of installed devices of the same type
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre	Device is installed and handle successfully retreived through PCI2326_CreateDevice
        * @post	No other functions need to be called with this function.
        * @return Number of available devices
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceCount(IntPtr hDevice);

        /********************//**
        * @fn	PCI2326_GetDeviceCurrentID (HANDLE hDevice, unsigned long* pulLgcID, unsigned *pulPhyID)
        * @note Get the present device ID
        * @param HANDLE hDevice - [in] Device associated with the function
        * @param uint *pulLgcID - [out] logic ID
        * @param uint *pulPhyID - [out] physical id
        * @pre Device was created successfully and a handle value is given for hDevice
        * @post No other functions need to be called with this function.
        * @return 0 - succes, retrieves the logical (pulLgcID) and physical ID (pulPhyID) of the device; -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceCurrentID(IntPtr hDevice, ref Int32 DeviceLgcID, ref Int32 DevicePhysID);

        /********************//**
        * @fn	PCI2326_ListDeviceDlg (HANDLE hDevice)
        * @note	Based on current device handle, this displays a dialog box ofting between installed deviceID's
        * 			When OK is pressed, hDevice object is now associated with the new physical card.
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre	Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_ListDeviceDlg(IntPtr hDevice);

        /********************//**
        * @fn	PCI2326_ReleaseDevice (HANDLE hDevice)
        * @note Release the device handle and any system resources allocated for this device
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retreived through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_ReleaseDevice(IntPtr hDevice);

        /// <summary>
        /// Values for the INTSrc argument of PCI2326_InitDeviceInt: 0 selects the CNT11 interrupt,
        /// 1 the external interrupt and 2 both. These are plain selector values, not bit flags, so
        /// CNT11 | EXT gives 1, which selects only the external source rather than both.
        /// </summary>
        public const int PCI2326_INTSRC_CNT11 = 0x00;
        public const int PCI2326_INTSRC_EXT = 0x01;
        public const int PCI2326_INTSRC_ALL = 0x02;
        /********************//**
        * @fn	PCI2326_SetDeviceCNT(HANDLE hDevice, ULONG CkMode, ULONG ClkSrc, ULONG CNTVal, ULONG ulChannel);
        * @note Set the counter parameters
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retreived through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG CkMode - [in] Counter mode, see PCI2326_CountMode_0 ~ 5
        * @param ULONG ClkSrc - [in] Clock source, please reference section 4.6 of the API manual
        * @param ULONG CNTVal - [in] CNTVal
        * @param ULONG ulChannel - [in] channel of counter to set
        * @return 0 - success, -1 - error;
        ***********************/
        public const Int32 PCI2326_CountMode_0 = 0;
        /// <summary>
        /// Counter modes for the ContrlMode argument of PCI2326_SetDeviceCNT. They are declared as
        /// Int32 while the parameter is UInt32, so each use needs a cast, for example
        /// (UInt32)PCI2326_CountMode_2.
        /// </summary>
        public const Int32 PCI2326_CountMode_1 = 1;
        public const Int32 PCI2326_CountMode_2 = 2;
        public const Int32 PCI2326_CountMode_3 = 3;
        public const Int32 PCI2326_CountMode_4 = 4;
        public const Int32 PCI2326_CountMode_5 = 5;

        /// <summary>
        /// Clock source codes for the ClkSrc argument of PCI2326_SetDeviceCNT. The same number
        /// means a different source on each channel: 1 is COUT1 for channel 2 but COUT2 for channel
        /// 3. A code is therefore only meaningful together with the matching ulChannel. Channel 0
        /// defines no code 1.
        /// </summary>
        public const Int32 PCI2326CNT0_CLKSrc_ECK0 = 0;
        /// <summary>
        /// Code 2 feeds the counter from CK1. What CK1 carries is chosen separately by the first
        /// argument of PCI2326_SetDeviceCNTClkSrc, so that setting also decides this counter's
        /// rate.
        /// </summary>
        public const Int32 PCI2326CNT0_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT0_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT1_CLKSrc_ECK1 = 0;
        /// <summary>
        /// Code 1 on channels 1 to 8 takes the output of the previous channel. Setting this code on
        /// consecutive channels chains their counts, so channel N advances on the overflow or pulse
        /// of channel N-1.
        /// </summary>
        public const Int32 PCI2326CNT1_CLKSrc_COUT0 = 1;
        public const Int32 PCI2326CNT1_CLKSrc_CK1 = 2;
        /// <summary>
        /// Code 3 on channels 0 to 8 takes COUT9. Changing channel 9's setup therefore also changes
        /// the rate of every channel that selects this code.
        /// </summary>
        public const Int32 PCI2326CNT1_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT2_CLKSrc_ECK2 = 0;
        public const Int32 PCI2326CNT2_CLKSrc_COUT1 = 1;
        public const Int32 PCI2326CNT2_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT2_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT3_CLKSrc_ECK3 = 0;
        public const Int32 PCI2326CNT3_CLKSrc_COUT2 = 1;
        public const Int32 PCI2326CNT3_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT3_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT4_CLKSrc_ECK4 = 0;
        public const Int32 PCI2326CNT4_CLKSrc_COUT3 = 1;
        public const Int32 PCI2326CNT4_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT4_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT5_CLKSrc_ECK5 = 0;
        public const Int32 PCI2326CNT5_CLKSrc_COUT4 = 1;
        public const Int32 PCI2326CNT5_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT5_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT6_CLKSrc_ECK6 = 0;
        public const Int32 PCI2326CNT6_CLKSrc_COUT5 = 1;
        public const Int32 PCI2326CNT6_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT6_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT7_CLKSrc_ECK7 = 0;
        public const Int32 PCI2326CNT7_CLKSrc_COUT6 = 1;
        public const Int32 PCI2326CNT7_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT7_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT8_CLKSrc_ECK8 = 0;
        public const Int32 PCI2326CNT8_CLKSrc_COUT7 = 1;
        public const Int32 PCI2326CNT8_CLKSrc_CK1 = 2;
        public const Int32 PCI2326CNT9_CLKSrc_COUT9 = 3;

        public const Int32 PCI2326CNT9_CLKSrc_ECK9 = 0;
        public const Int32 PCI2326CNT9_CLKSrc_COUT8 = 1;
        public const Int32 PCI2326CNT9_CLKSrc_CK1 = 2;
        /// <summary>
        /// On channel 9, code 3 selects CNT9CLK8M rather than COUT9.
        /// </summary>
        public const Int32 PCI2326CNT9_CLKSrc_CNT9CLK8M = 3;

        /// <summary>
        /// Channels 10 and 11 accept only codes 0 and 1, and codes 2 and 3 from the other channels
        /// have no meaning here.
        /// </summary>
        public const Int32 PCI2326CNT10_CLKSrc_ECK10 = 0;
        /// <summary>
        /// Channel 10 can count the on-board CLK8M directly. Its output COUT10 can then feed
        /// channel 11, CK1 or the debounce clock, as the constants below show.
        /// </summary>
        public const Int32 PCI2326CNT10_CLKSrc_CLK8M = 1;

        public const Int32 PCI2326CNT11_CLKSrc_ECK11 = 0;
        /// <summary>
        /// Code 1 on channel 11 chains it after channel 10. Channel 11 is also the CNT11 interrupt
        /// source selected by PCI2326_INTSRC_CNT11.
        /// </summary>
        public const Int32 PCI2326CNT11_CLKSrc_COUT10 = 1;

        /// <summary>
        /// Values for the first argument of PCI2326_SetDeviceCNTClkSrc (CK1Src). They are not codes
        /// for PCI2326_SetDeviceCNT, even though the numbers 0 and 1 overlap with those. Choosing
        /// COUT10 here means CK1, and every counter using code 2, runs at channel 10's output rate.
        /// </summary>
        public const Int32 PCI2326_CK1_CLKSrc_CLK8M = 0;
        public const Int32 PCI2326_CK1_CLKSrc_COUT10 = 1;

        /// <summary>
        /// Values for the second argument of PCI2326_SetDeviceCNTClkSrc (DBCLKSrc), which sets the
        /// clock of the debounce function. 0 selects CLK2M and 1 selects COUT10. Like the CK1
        /// values, these share the numbers 0 and 1 with the counter codes but belong only to this
        /// argument.
        /// </summary>
        public const Int32 PCI2326_DBCLK_CLKSrc_CLK2M = 0;
        public const Int32 PCI2326_DBCLK_CLKSrc_COUT10 = 1;

        /// <summary>
        /// The ClkSrc value is read against ulChannel, so passing a code from another channel's
        /// group still succeeds in the call but selects a different source. The same CK1 setting
        /// from PCI2326_SetDeviceCNTClkSrc is shared by all channels that use code 2.
        /// </summary>
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_SetDeviceCNT(IntPtr hDevice, UInt32 ContrlMode, UInt32 ClkSrc, UInt32 CNTVal, UInt32 ulChannel);

        /********************//**
        * @fn	PCI2326_SetDeviceCNTClkSrc(HANDLE hDevice, ULONG ulCK1Src, ULONG ulDBCLKSrc);
        * @note Set the CK1 Clock , and set the clock input of the de-bounce function
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG CK1Src - [in] CK1 clock source, refer to Chapter 4.6 for list; recommend PCI2326_CK1_CLKSrc_CLK8M
        * @param ULONG ulDBCLKSrc - [in] Debounce clock source. See Chapter 4.7 for assignments
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_SetDeviceCNTClkSrc(IntPtr hDevice, UInt32 CK1Src, UInt32 DBCLKSrc);

        /********************//**
        * @fn	PCI2326_EnableCNT(HANDLE hDevice, BOOL bEnable)
        * @note Enable the 12 Channel Counter
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param BOOL bEnable - [in] E/D
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_EnableCNT(IntPtr hDevice, Boolean bEnable);

        /********************//**
        * @fn	PCI2326_GetDeviceCNT(HANDLE hDevice, ULONG *pCNTVal, ULONG ulChannel)
        * @note Get the 12 Channel CNTVAL for channel number ulChannel
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG *pCNTVal - [in] the input clock(or read the CNTRVAL value???)
        * @param ULONG ulChannel - [in] channel of counter to read from
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceCNT(IntPtr hDevice, ref UInt32 pCNTVal, UInt32 ulChannel);

        /********************//**
        * @fn	PCI2326_SetDeviceDO(HANDLE hDevice, UCHAR *bDOSts)
        * @note Output to the 18-bit digital output
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param UCHAR *bDOSts - [in] digital output signal, bit 0~7 for CNT0[0]~CNT7[0]; bit 8 ~ 9 for EU0,1; bit 10 ~ 13 for WDT[0~3]
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_SetDeviceDO(IntPtr hDevice, ref byte bDOSts);

        /********************//**
        * @fn	PCI2326_GetDeviceDI(HANDLE hDevice, UCHAR *bDISts)
        * @note Input the status of the digital input signal
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param UCHAR *bDISts - [out/in???] 32-bit digital input status, bit[0~7] for CNT0[1]~CNT7[1];
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceDI(IntPtr hDevice, ref byte bDISts);

        /********************//**
        * @fn	PCI2326_InitDeviceInt(HANDLE hDevice, HANDLE hEventInt, ULONG INTSrc)
        * @note Initialize the interrupt event(hEventInt, given from CreateSystemEvent)
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @pre CreateSystemEvent has been called.
        * @post No other functions need to be called with this function
        * @param HANDLE hEventInt - [in] user-defined interrupt event
        * @param ULONG INTSrc - [in] interrupt source, 0,1,2 for CNT11 interrupt, EXT interrupt and ALL respectively
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_InitDeviceInt(IntPtr hDevice, IntPtr hEventInt, Int32 INTSrc);

        /********************//**
        * @fn	PCI2326_GetDeviceIntCount(HANDLE hDevice)
        * @note Get total number of interrupts
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @return Total number of interrupts
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceIntCount(IntPtr hDevice);

        /********************//**
        * @fn	PCI2326_GetDeviceIntSrc(HANDLE hDevice, PPCI2326_STATUS_INT pINTSts)
        * @note Get the interrupt status
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param PPCI2326_STATUS_INT pINTSts - [out] pointer, specifing the source of the interrupt. Examinging both bits separately is recommended.
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceIntSrc(IntPtr hDevice, ref PCI2326_STATUS_INT pINTSts);

        /********************//**
        * @fn	PCI2326_ReleaseDeviceInt(HANDLE hDevice)
        * @note Release interrupt resources
        * @note If user defined interrupt event is not in a signaled state, releasing interrupt will make it be signaled automatically
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_ReleaseDeviceInt(IntPtr hDevice);

        /********************//**
        * @fn	PCI2326_GetDeviceAddr(HANDLE hDevice, ULONG *pLinearAddr, ULONG *pPhysAddr, USHORT RegisterID)
        * @note Retrieves AddrBase values
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG *pLinearAddr - [out] the address for accessing the device in bytes
        * @param ULONG *pPhysAddr - [out] the actual address found on local bus
        * @param USHORT RegisterID - [in] Value can be 0~5, used to specify PCI's BAR regester ID
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceAddr(IntPtr hDevice, ref UInt32 LinearAddr, ref UInt32 PhysAddr, Int32 RegisterID);

        /********************//**
        * @fn	PCI2326_GetDeviceBar(HANDLE hDevice, ULONG * pPCIBar)
        * @note Retrieves BAR values
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG * pPCIBar - [out] int array of ULONGS[6]
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDeviceBar(IntPtr hDevice, UInt32[] pulPCIBar);

        /********************//**
        * @fn	PCI2326_GetDevVersion(HANDLE hDevice, ULONG *pulFmwVersion, ULONG *pulDriverVersion)
        * @note Retrieve the firmware version and driver version
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG *pulFmwVersion - [out] ref to area to store firmware version
        * @param ULONG *pulDriverVersion - [out] ref to area to store driver version
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_GetDevVersion(IntPtr hDevice, ref UInt32 pulFmwVersion, ref UInt32 pulDriverVersion);

        /********************//**
        * @fn	WriteRegisterByte(HANDLE hDevice, ULONG LinearAddr, ULONG OffsetBytes, UCHAR Value)
        * @note Writes a byte to memory mapped address space
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @demo See SampleTest Sample demo!
        * @post No other functions need to be called with this function
        * @param ULONG LinearAddr - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param ULONG OffsetBytes - [in] From DevicesMap.h. Device registers are at an offset from the base address for that device.
        * @param UCHAR Value - [in] byte to write
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_WriteRegisterByte(IntPtr hDevice, UInt32 LinearAddr, UInt32 OffsetBytes, byte Value);

        /********************//**
        * @fn	WriteRegisterWord(HANDLE hDevice, ULONG LinearAddr, ULONG OffsetBytes, USHORT Value)
        * @note Writes a 2-byte word to memory mapped address space
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG LinearAddr - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param ULONG OffsetBytes - [in] From DevicesMap.h. Device registers are at an offset from the base address for that device.
        * @param USHORT Value - [in] word to write
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_WriteRegisterWord(IntPtr hDevice, UInt32 LinearAddr, UInt32 OffsetBytes, UInt16 Value);

        /********************//**
        * @fn	WriteRegisterULong(HANDLE hDevice, ULONG LinearAddr, ULONG OffsetBytes, ULONG Value)
        * @note Writes a 4-byte unsigned long to memory mapped address space
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG LinearAddr - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param ULONG OffsetBytes - [in] From DevicesMap.h. Device registers are at an offset from the base address for that device.
        * @param ULONG Value - [in] ulong to write
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_WriteRegisterULong(IntPtr hDevice, UInt32 LinearAddr, UInt32 OffsetBytes, UInt32 Value);

        /********************//**
        * @fn	ReadRegisterByte(HANDLE hDevice, ULONG LinearAddr, ULONG OffsetBytes)
        * @note Reads a byte from memory mapped address space
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG LinearAddr - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param ULONG OffsetBytes - [in] From DevicesMap.h. Device registers are at an offset from the base address for that device.
        * @return byte - Value retrieved in sample. -1 if error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern byte PCI2326_ReadRegisterByte(IntPtr hDevice, UInt32 LinearAddr, UInt32 OffsetBytes);

        /********************//**
        * @fn	ReadRegisterWord(HANDLE hDevice, ULONG LinearAddr, ULONG OffsetBytes)
        * @note Reads a 2-byte word from memory mapped address space
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG LinearAddr - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param ULONG OffsetBytes - [in] From DevicesMap.h. Device registers are at an offset from the base address for that device.
        * @return word (USHORT) - Value retrieved in sample. -1 if error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern UInt16 PCI2326_ReadRegisterWord(IntPtr hDevice, UInt32 LinearAddr, UInt32 OffsetBytes);

        /********************//**
        * @fn	ReadRegisterULong (HANDLE hDevice, ULONG LinearAddr, ULONG OffsetBytes)
        * @note Reads a 4-byte unsigned long from memory mapped address space
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG LinearAddr - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param ULONG OffsetBytes - [in] From DevicesMap.h. Device registers are at an offset from the base address for that device.
        * @return ulong (ULONG) - Value retrieved in sample. -1 if error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern UInt32 PCI2326_ReadRegisterULong(IntPtr hDevice, UInt32 LinearAddr, UInt32 OffsetBytes);

        /********************//**
        * @fn	PCI2326_WritePortByte(HANDLE hDevice, ULONG nPort, UCHAR Value);
        * @note Writes a port at given address location using Port I/O space instructions
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG nPort - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param UCHAR Value - byte to write
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_WritePortByte(IntPtr hDevice, UInt32 nPort, byte Value);

        /********************//**
        * @fn	PCI2326_WritePortWord(HANDLE hDevice, ULONG nPort, USHORT Value);
        * @note Writes a port at given address location using Port I/O space instructions
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG nPort - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param USHORT Value - Word to write
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_WritePortWord(IntPtr hDevice, UInt32 nPort, UInt16 Value);

        /********************//**
        * @fn	PCI2326_WritePortULong(HANDLE hDevice, ULONG nPort, ULONG Value);
        * @note Writes a port at given address location using Port I/O space instructions
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG nPort - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @param ULONG Value - ulong to write
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_WritePortULong(IntPtr hDevice, UInt32 nPort, UInt32 Value);

        /********************//**
        * @fn	PCI2326_ReadPortByte(HANDLE hDevice, ULONG nPort);
        * @note Reads a byte from memory mapped address space using Port I/O space instructions
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG nPort - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @return byte - Value retrieved in sample. -1 if error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern byte PCI2326_ReadPortByte(IntPtr hDevice, UInt32 nPort);

        /********************//**
        * @fn	PCI2326_ReadPortWord(HANDLE hDevice, ULONG nPort);
        * @note Reads a 2-byte word from memory mapped address space using Port I/O space instructions
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG nPort - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @return word (USHORT) - Value retrieved in sample. -1 if error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern UInt16 PCI2326_ReadPortWord(IntPtr hDevice, UInt32 nPort);

        /********************//**
        * @fn	PCI2326_ReadPortULong(HANDLE hDevice, ULONG nPort)
        * @note Reads a 4-byte long from memory mapped address space
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param ULONG nPort - [in] Use value from PCI2326_GetDeviceAddr or PCI2326_GetDeviceBar
        * @return ulong (ULONG) - Value retrieved in sample. -1 if error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern UInt32 PCI2326_ReadPortULong(IntPtr hDevice, UInt32 nPort);

        /********************//**
        * @fn	PCI2326_CreateFileObject(HANDLE hDevice, const char* strFileName, USHORT Mode);
        * @note Creates a flash file object
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param const char* strFileName - [in] fileName
        * @param USHORT Mode - [in] Read / Text / Create mode.
        * @return Non-null file handle value
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern IntPtr PCI2326_CreateFileObject(IntPtr hDevice, string strFileName, Int32 Mode);

        /********************//**
        * @fn	PCI2326_WriteFile(HANDLE hFileObject, USHORT* pDataBuffer, ULONG nWriteSizeBytes);
        * @note Writes to a file
        * @param HANDLE hDevice - [in] hFileObject - file handle returned from Create function
        * @pre Create file function must be called first
        * @post No other functions need to be called with this function
        * @param USHORT* pDataBuffer - [in] data to write
        * @param ULONG nWriteSizeBytes - [in] bytes to write
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern int PCI2326_WriteFile(IntPtr hFileObject, ref UInt16 pDataBuffer, UInt32 nWriteSizeBytes);

        /********************//**
        * @fn	PCI2326_ReadFile (HANDLE hFileObject, USHORT* pDataBuffer, ULONG OffsetBytes, ULONG nReadSizeBytes);
        * @note Read from a file
        * @param HANDLE hDevice - [in] hFileObject - file handle returned from Create function
        * @pre Create file function must be called first
        * @post No other functions need to be called with this function
        * @param USHORT* pDataBuffer - [out] buffer to store read data
        * @param ULONG OffsetBytes - [in] specify location to start reading buffer
        * @param ULONG nReadSizeBytes - [in] bytes to read
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern int PCI2326_ReadFile(IntPtr hFileObject, ref UInt16 pDataBuffer, UInt32 OffsetBytes, UInt32 nReadSizeBytes);

        /********************//**
        * @fn	PCI2326_SetFileOffset(HANDLE hFileObject, ULONG nOffsetBytes);
        * @note Set the file-pointer of the specified file
        * @param HANDLE hDevice - [in] hFileObject - file handle returned from Create function
        * @pre Create file function must be called first
        * @post No other functions need to be called with this function
        * @param ULONG nOffsetBytes - [in] specify the file-pointer moving step
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern int PCI2326_SetFileOffset(IntPtr hFileObject, UInt32 nOffsetBytes);

        /********************//**
        * @fn	PCI2326_GetFileLength(HANDLE hFileObject);
        * @note Get the Size of the specified file
        * @param HANDLE hDevice - [in] hFileObject - file handle returned from Create function
        * @pre Create file function must be called first
        * @post No other functions need to be called with this function
        * @return file size in bytes
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern UInt32 PCI2326_GetFileLength(IntPtr hFileObject);

        /********************//**
        * @fn	PCI2326_ReleaseFile (HANDLE hFileObject);
        * @note Release the file object (close file)
        * @param HANDLE hDevice - [in] hFileObject - file handle returned from Create function
        * @pre Create file function must be called first
        * @post No other functions need to be called with this function
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern int PCI2326_ReleaseFile(IntPtr hFileObject);

        /********************//**
        * @fn	PCI2326_GetDiskFreeBytes(const char* strDiskName);
        * @param const char* strDiskName - [in] disk name
        * @note Get the free space of the storage
        * @return Available bytes
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern int PCI2326_GetDiskFreeBytes(string strDiskName);

        /********************//**
        * @fn	PCI2326_CreateSystemEvent();
        * @note Create an system event
        * @return PVOID system event
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern IntPtr PCI2326_CreateSystemEvent();

        /********************//**
        * @fn	ReleaseSystemEvent(HANDLE hEvent);
        * @note Release an sytem event
        * @param HANDLE hEvent - [in] event to release
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern int PCI2326_ReleaseSystemEvent(IntPtr hEvent);

        /********************//**
        * @fn	PCI2326_SaveParaInt(HANDLE hDevice, const char* strParaName, int nValue);
        * @note Save a integer parameter to device folder
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice and GetDeviceDeviceID
        * @post No other functions need to be called with this function
        * @param const char* strParaName - [in] parameter name
        * @param int nValue - [in] parameter value
        * @return 0 - success, -1 - error;
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_SaveParaInt(IntPtr hDevice, string strParaName, int nValue);

        /********************//**
        * @fn	PCI2326_LoadParaInt(HANDLE hDevice, const char* strParaName, int nDefaultVal);
        * @note Load a integer parameter from the file under device folder
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice and GetDeviceDeviceID
        * @post No other functions need to be called with this function
        * @param const char* strParaName - [in] parameter name
        * @param int nDefaultVal - [in] default value if not found or the file cannot be opened
        * @return Value of parameter
       ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern UInt32 PCI2326_LoadParaInt(IntPtr hDevice, string strParaName, int nDefaultVal);

        /********************//**
        * @fn	PCI2326_SaveParaString(HANDLE hDevice, const char* strParaName, const char* strParaVal);
        * @note Save a string parameter of the device, to a file under the device's folder
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice and GetDeviceDeviceID
        * @post No other functions need to be called with this function
        * @param const char* strParaName - [in] Name of parameter
        * @param const char* strParaVal - [in] Value to save
        * @return 0 if success, -1 if failure
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_SaveParaString(IntPtr hDevice, string strParaName, string strParaVal);

        /********************//**
        * @fn	PCI2326_LoadParaString(HANDLE hDevice, const char* strParaName, char* strParaVal, char* strDefaultVal);
        * @note Load a string parameter of the device
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice and GetDeviceDeviceID
        * @post No other functions need to be called with this function
        * @param const char* strParaName - [in]  parameter name
        * @param char* strParaVal - [out] retrieved parameter value
        * @param char* strDefaultVal - [in, optional] value if parameter is not found. Set to NULL if this function will never be used.
        * @return 0 if success, -1 if failure
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_LoadParaString(IntPtr hDevice, string strParaName, System.Text.StringBuilder strParaVal, string strDefaultVal);

        /********************//**
        * @fn	PCI2326_GetLastErrorEx(const char* strFuncName, const char* strErrorMsg)
        * @note Debug function. Prints everything in error stack
        * @param const char* strFuncName - [in] function name
        * @param const char* strErrorMsg - [in] error message
        * @return 0 if success, -1 if failure
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern UInt32 PCI2326_GetLastErrorEx(string strFuncName, string strErrorMsg);

        /********************//**
        * @fn	PCI2326_RemoveLastErrorEx(const char* strFuncName)
        * @note Debug function. Function name, and stack element, popped off of error stack
        * @param const char* strFuncName -[in] function name
        * @return 0 if success, -1 if failure
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_RemoveLastErrorEx(string strFuncName);

        /********************//**
        * @fn	PCI2326_DelayTimeUs (HANDLE hDevice, int nTimeUs);
        * @note System time delay
        * @param HANDLE hDevice - [in] Device associated with the function
        * @pre Device is installed and handle successfully retrieved through PCI2326_CreateDevice
        * @post No other functions need to be called with this function
        * @param int nTimeUs -[in] delay time in microseconds
        * @return 0 if success, -1 if failure
        ***********************/
        [DllImport("PCI2326_32.DLL")]
        public static extern Int32 PCI2326_DelayTimeUs(IntPtr hDevice, Int32 nTimeUs);
        #endregion PCI2326 API

        /// <summary>
        /// Values for the Mode argument of PCI2326_CreateFileObject. The access values 0, 1 and 2
        /// are plain numbers, not separate bits, so only one of them should be used. Read is 0, so
        /// leaving out an access value means read.
        /// </summary>
        public const Int32 PCI2326_modeRead = 0x00000;
        /// <summary>
        /// Write access. To open for writing and create the file, combine it with the create flag:
        /// PCI2326_modeWrite | PCI2326_modeCreate = 0x1001.
        /// </summary>
        public const Int32 PCI2326_modeWrite = 0x00001;
        /// <summary>
        /// Read and write access. Do not build this value by OR-ing read and write: 0x0 | 0x1 gives
        /// 0x1, which is write only, so use this constant directly.
        /// </summary>
        public const Int32 PCI2326_modeReadWrite = 0x00002;
        /// <summary>
        /// Create flag in bit 12, clear of the access values in the low bits, so it can be OR-ed
        /// with any one of them. For example, PCI2326_modeReadWrite | PCI2326_modeCreate = 0x1002.
        /// </summary>
        public const Int32 PCI2326_modeCreate = 0x01000;
        /// <summary>
        /// Text flag in bit 14, clear of both the access values and the create flag, so all three
        /// can be combined. For example, PCI2326_modeWrite | PCI2326_modeCreate | PCI2326_typeText
        /// = 0x5001.
        /// </summary>
        public const Int32 PCI2326_typeText = 0x04000;
    }
}
