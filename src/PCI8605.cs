/*
 * Exposes the entry points of the native PCI8605 library to managed code as static extern methods,
 * together with the integer constants and the two structs those entries take. A caller opens a
 * card with PCI8605_CreateDevice or PCI8605_CreateDeviceEx, and the int handle that comes back is
 * the first argument of most other entries. The file entries take the int from
 * PCI8605_CreateFileObject instead. Analog input has two parallel groups, Pro and Int, each with
 * Init, Start, Read, Stop and Release entries, and both Init entries take the same
 * PCI8605_PARA_AD. The class keeps no state of its own, so each call goes straight to native code.
 */
using Microsoft.VisualBasic;
using System.Runtime.InteropServices;

namespace Sys
{
	/// <summary>
	/// Holds only constants, structs and static extern methods, so nothing in it needs an instance.
	/// </summary>
	internal sealed class PCI8605
	{
		/// <summary>
		/// Values for PCI8605_PARA_AD.ADMode. The field is a plain int, so the compiler accepts any
		/// number there, not just these two.
		/// </summary>
		public const int PCI8605_ADMODE_SEQUENCE = 0;
        public const int PCI8605_ADMODE_GROUP = 1;
        /// <summary>
        /// Values for PCI8605_PARA_AD.InputRange: 0, 1 or 2.
        /// </summary>
        public const int PCI8605_INPUT_N10000_P10000 = 0;
        public const int PCI8605_INPUT_N5000_P5000 = 1;
        public const int PCI8605_INPUT_0_P10000 = 2;
        /// <summary>
        /// Values for PCI8605_PARA_AD.TriggerMode. The two blocks after it feed TriggerType and
        /// TriggerDir, and TriggerDir has three values, 0 to 2.
        /// </summary>
        public const int PCI8605_TRIGMODE_SOFT = 0;
        public const int PCI8605_TRIGMODE_POST = 1;
        public const int PCI8605_TRIGTYPE_EDGE = 0;
        public const int PCI8605_TRIGTYPE_PULSE = 1;
        public const int PCI8605_TRIGDIR_NEGATIVE = 0;
        public const int PCI8605_TRIGDIR_POSITIVE = 1;
        public const int PCI8605_TRIGDIR_NEGAT_POSIT = 2;
        /// <summary>
        /// Values for PCI8605_PARA_AD.ClockSource. The next pair feeds bClockOutput.
        /// </summary>
        public const int PCI8605_CLOCKSRC_IN = 0;
        public const int PCI8605_CLOCKSRC_OUT = 1;
        public const int PCI8605_CLOCKOUT_DISABLE = 0;
        public const int PCI8605_CLOCKOUT_ENABLE = 1;
        /// <summary>
        /// Mode values for PCI8605_CreateFileObject, whose Mode parameter is short while these are
        /// int. A constant within short range, such as PCI8605_modeCreate at 0x1000 (4096),
        /// converts implicitly, but an int variable holding one needs an explicit cast.
        /// </summary>
        public const int PCI8605_modeRead = 0;
        public const int PCI8605_modeWrite = 1;
        public const int PCI8605_modeReadWrite = 2;
        public const int PCI8605_modeCreate = 0x1000;
        public const int PCI8605_typeText = 0x4000; // typeText
        /// <summary>
        /// Each length doubles the one before, from 1024 up to 32768. None of the entries here
        /// takes one directly; InitDeviceIntAD's size parameter is a half length, so a full length
        /// would be halved first, for example 8192 gives 4096.
        /// </summary>
        public const int FIFO_IDT7202_LENGTH = 1024;
        public const int FIFO_IDT7203_LENGTH = 2048;
        public const int FIFO_IDT7204_LENGTH = 4096;
        public const int FIFO_IDT7205_LENGTH = 8192;
        public const int FIFO_IDT7206_LENGTH = 16384;
        public const int FIFO_IDT7207_LENGTH = 32768;
		/// <summary>
		/// Passed by ref to native code, so its fields are marshaled in declaration order, the
		/// default sequential layout of a C# struct, as twelve 4-byte ints, 48 bytes in all.
		/// Reordering, adding or retyping a field changes what the native side reads.
		/// </summary>
		public struct PCI8605_PARA_AD
		{
			public int ADMode;
			public int FirstChannel;
			public int LastChannel;
			public int Frequency;
			public int GroupInterval;
			public int LoopsOfGroup;
			public int InputRange;
			public int TriggerMode;
			public int TriggerType;
			public int TriggerDir;
			public int ClockSource;
			public int bClockOutput;
		}

		/// <summary>
		/// Filled in by PCI8605_GetDevStatusProAD: three 4-byte ints, 12 bytes, in declaration
		/// order, so the same layout rule as the parameter struct holds.
		/// </summary>
		public struct PCI8605_STATUS_AD
		{
			public int bNotEmpty;

			public int bHalf;
			public int bOverflow;
		}


		/// <summary>
		/// Every entry carries the same attribute. ExactSpelling stops the runtime from also trying
		/// names with an A or W suffix. SetLastError lets Marshal.GetLastWin32Error report the
		/// Win32 error code the call left, and that code must be read before another interop call
		/// overwrites it.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_CreateDevice", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_CreateDevice(int DeviceID);

		/// <summary>
		/// DevicePhysID is passed as a plain int, the physical ID of the card to open.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_CreateDeviceEx", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_CreateDeviceEx(int DevicePhysID);

		/// <summary>
		/// Takes a device handle rather than an ID, so a device has to be open already before
		/// asking for the count.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDeviceCount", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_GetDeviceCount(int hDevice);

		/// <summary>
		/// Both IDs come back through ref ints. C# requires ref arguments to be definitely
		/// assigned, so initialise them before the call.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDeviceCurrentID", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_GetDeviceCurrentID(int hDevice, ref int DeviceLgcID, ref int DevicePhysID);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ListDeviceDlg", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_ListDeviceDlg(int hDevice);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReleaseDevice", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_ReleaseDevice(int hDevice);

		/// <summary>
		/// pADPara goes by ref, so the native side reads the caller's struct and any change it
		/// makes is visible afterward. The same holds for the Save, Load and Reset entries further
		/// down.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_InitDeviceProAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_InitDeviceProAD(int hDevice, ref PCI8605_PARA_AD pADPara);

		[DllImport("PCI8605", EntryPoint = "PCI8605_StartDeviceProAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_StartDeviceProAD(int hDevice);

		/// <summary>
		/// The entry name must match the native export exactly, because of ExactSpelling. Changing
		/// its spelling makes the first call throw EntryPointNotFoundException.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_SetDevFreqencyAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_SetDevFreqencyAD(int hDevice, int nADFrequency);

		/// <summary>
		/// ref short passes the address of a single element. Pass the first element of a short
		/// array of at least nReadSizeWords entries; the runtime pins it only for the length of the
		/// call. The count comes back through nRetSizeWords.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadDeviceProAD_Npt", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReadDeviceProAD_Npt(int hDevice, ref short pADBuffer, int nReadSizeWords, ref int nRetSizeWords);

		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDevStatusProAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_GetDevStatusProAD(int hDevice, ref PCI8605_STATUS_AD pADStatus);

		/// <summary>
		/// The buffer takes 16-bit words, as in the Npt read: pass the first element of a short array,
		/// which must hold nReadSizeWords elements.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadDeviceProAD_Half", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReadDeviceProAD_Half(int hDevice, ref short pADBuffer, int nReadSizeWords, ref int nRetSizeWords);

		[DllImport("PCI8605", EntryPoint = "PCI8605_StopDeviceProAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_StopDeviceProAD(int hDevice);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReleaseDeviceProAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReleaseDeviceProAD(int hDevice);

		/// <summary>
		/// hEvent is an int event handle. PCI8605_CreateSystemEvent and PCI8605_ReleaseSystemEvent
		/// are the entries here that return and release one.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_InitDeviceIntAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_InitDeviceIntAD(int hDevice, int hEvent, int nFifoHalfLength, ref PCI8605_PARA_AD pPara);

		[DllImport("PCI8605", EntryPoint = "PCI8605_StartDeviceIntAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_StartDeviceIntAD(int hDevice);

		/// <summary>
		/// Same buffer rule as the Npt and Half reads: the first element of a short array holding
		/// at least nReadSizeWords words.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadDeviceIntAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReadDeviceIntAD(int hDevice, ref short pADBuffer, int nReadSizeWords, ref int nRetSizeWords);

		[DllImport("PCI8605", EntryPoint = "PCI8605_StopDeviceIntAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_StopDeviceIntAD(int hDevice);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReleaseDeviceIntAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReleaseDeviceIntAD(int hDevice);

		[DllImport("PCI8605", EntryPoint = "PCI8605_SaveParaAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_SaveParaAD(int hDevice, ref PCI8605_PARA_AD pADPara);

		[DllImport("PCI8605", EntryPoint = "PCI8605_LoadParaAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_LoadParaAD(int hDevice, ref PCI8605_PARA_AD pADPara);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ResetParaAD", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ResetParaAD(int hDevice, ref PCI8605_PARA_AD pADPara);

		/// <summary>
		/// The digital state travels as one byte by ref, in both directions, so a byte variable is
		/// needed and a literal cannot be passed.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDeviceDI", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_GetDeviceDI(int hDevice, ref byte bDISts);

		[DllImport("PCI8605", EntryPoint = "PCI8605_SetDeviceDO", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_SetDeviceDO(int hDevice, ref byte bDOSts);

		[DllImport("PCI8605", EntryPoint = "PCI8605_RetDeviceDO", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_RetDeviceDO(int hDevice, ref byte DISts);

		/// <summary>
		/// Linear and physical addresses come back through ref ints. The linear one has the same
		/// int type as the LinearAddr parameter of the register entries below.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDeviceAddr", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_GetDeviceAddr(int hDevice, ref int LinearAddr, ref int PhysAddr, short RegisterID);

		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDeviceBar", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_GetDeviceBar(int hDevice, ref int pulPCIBar);

		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDevVersion", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_GetDevVersion(int hDevice, ref int pulFmwVersion, ref int pulDriverVersion);

		/// <summary>
		/// The Byte, Word and Uinteger versions write 8, 16 and 32 bits. OffsetBytes counts bytes
		/// whatever the width, so the third 32-bit register sits at offset 8, not 2.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_WriteRegisterByte", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_WriteRegisterByte(int hDevice, int LinearAddr, int OffsetBytes, byte Value);

		[DllImport("PCI8605", EntryPoint = "PCI8605_WriteRegisterWord", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_WriteRegisterWord(int hDevice, int LinearAddr, int OffsetBytes, short Value);

		[DllImport("PCI8605", EntryPoint = "PCI8605_WriteRegisterUinteger", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_WriteRegisterUinteger(int hDevice, int LinearAddr, int OffsetBytes, int Value);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadRegisterByte", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern byte PCI8605_ReadRegisterByte(int hDevice, int LinearAddr, int OffsetBytes);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadRegisterWord", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern short PCI8605_ReadRegisterWord(int hDevice, int LinearAddr, int OffsetBytes);

		/// <summary>
		/// The value comes back as int, so a register value of 0x80000000 or above arrives
		/// negative; unchecked((uint)value) recovers it.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadRegisterUinteger", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_ReadRegisterUinteger(int hDevice, int LinearAddr, int OffsetBytes);

		/// <summary>
		/// nPort is short, so a port above 32767 has to be passed as its wrapped negative value;
		/// for example, unchecked((short)0xE000) is -8192. The same applies to every port entry
		/// below.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_WritePortByte", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_WritePortByte(int hDevice, short nPort, byte Value);

		[DllImport("PCI8605", EntryPoint = "PCI8605_WritePortWord", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_WritePortWord(int hDevice, short nPort, short Value);

		[DllImport("PCI8605", EntryPoint = "PCI8605_WritePortUinteger", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_WritePortUinteger(int hDevice, short nPort, int Value);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadPortByte", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern byte PCI8605_ReadPortByte(int hDevice, short nPort);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadPortWord", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern short PCI8605_ReadPortWord(int hDevice, short nPort);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadPortUinteger", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_ReadPortUinteger(int hDevice, short nPort);

		/// <summary>
		/// The file name goes as a VB-style by-reference string, so changes the native side makes
		/// are copied back into the caller's string variable. Returns the int handle used by the
		/// file entries after it.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_CreateFileObject", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_CreateFileObject(int hDevice, [MarshalAs(UnmanagedType.VBByRefStr)] ref string strFileName, short Mode);

		/// <summary>
		/// nWriteSizeBytes counts bytes even though the buffer is short, so writing 1024 words
		/// takes a size of 2048.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_WriteFile", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_WriteFile(int hFileObject, ref short pDataBuffer, int nWriteSizeBytes);

		/// <summary>
		/// Byte counts here too. Reading 512 words from the start is offset 0 and size 1024, while
		/// an offset of 2048 skips the first 1024 words.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_ReadFile", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReadFile(int hFileObject, ref short pDataBuffer, int nOffsetBytes, int nReadSizeBytes);

		[DllImport("PCI8605", EntryPoint = "PCI8605_SetFileOffset", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_SetFileOffset(int hFileObject, int nOffsetBytes);

		[DllImport("PCI8605", EntryPoint = "PCI8605_GetFileLength", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_GetFileLength(int hFileObject);

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReleaseFile", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReleaseFile(int hFileObject);

		/// <summary>
		/// Returns a 64-bit count, so a result above int range is not cut short. The drive name
		/// goes as a VB-style by-reference string.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_GetDiskFreeBytes", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern long PCI8605_GetDiskFreeBytes([MarshalAs(UnmanagedType.VBByRefStr)] ref string strDiskName);

		/// <summary>
		/// Takes no arguments and returns an int event handle, the same type as InitDeviceIntAD's
		/// hEvent. Pass it to PCI8605_ReleaseSystemEvent when done.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_CreateSystemEvent", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern int PCI8605_CreateSystemEvent();

		[DllImport("PCI8605", EntryPoint = "PCI8605_ReleaseSystemEvent", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_ReleaseSystemEvent(int hEvent);

		/// <summary>
		/// Both strings travel as VB-style by-reference strings, so native code can return text
		/// through them. Pass string variables, not literals.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_GetLastErrorEx", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_GetLastErrorEx([MarshalAs(UnmanagedType.VBByRefStr)] ref string strFuncName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string strErrorMsg);

		/// <summary>
		/// Takes only the function-name string, the same kind of argument as strFuncName in
		/// PCI8605_GetLastErrorEx.
		/// </summary>
		[DllImport("PCI8605", EntryPoint = "PCI8605_RemoveLastErrorEx", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		public static extern bool PCI8605_RemoveLastErrorEx([MarshalAs(UnmanagedType.VBByRefStr)] ref string strFuncName);
	}

}
