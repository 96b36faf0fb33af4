' Declares the VB-side interface to the native PCH2767 library through constants, two Integer-only
' structures and Declare functions. A caller first gets a device handle as an IntPtr from
' PCH2767_CreateDevice or PCH2767_CreateDeviceEx, passes it as hDevice to the DA, register, port,
' file-object and parameter calls, and hands it back to PCH2767_ReleaseDevice. Settings and status
' flow as the PARA_DA and STATUS_DA structures passed ByRef. The library is resolved by name only
' on the first call, so a missing DLL or entry point surfaces as an exception at that call.
Namespace Sys
Module PCH2767

#Region "Constant Definitions"
	''' <summary>
	''' The 0/1 pairs below are plain Integer codes, sized to match Integer fields of
	''' PCH2767_PARA_DA such as TriggerSource, OutTriggerEdge and bClockOutput.
	''' </summary>
	Public Const PCH2767_IN_TRIGGER As Integer = 0
	Public Const PCH2767_OUT_TRIGGER As Integer = 1

	Public Const PCH2767_RISING_EDGE As Integer = 1
	Public Const PCH2767_FALLING_EDGE As Integer = 0

	Public Const PCH2767_ENABLE_CLOCK_OUT As Integer = 1
	Public Const PCH2767_DISABLE_CLOCK_OUT As Integer = 0

	''' <summary>
	''' These three codes have the Integer type of the ClockSource parameter of
	''' PCH2767_InitDeviceDA.
	''' </summary>
	Public Const PCH2767_IN_CLOCK0 As Integer = 0
	Public Const PCH2767_IN_CLOCK1 As Integer = 1
	Public Const PCH2767_OUT_CLOCK As Integer = 2

	''' <summary>
	''' &amp;HFFFF is 65535, far outside the small per-channel numbers, so it can travel as an
	''' nDAChannel argument without colliding with a single channel index.
	''' </summary>
	Public Const PCH2767_ALL_CHANNEL As Integer = &HFFFF

	''' <summary>
	''' PCH2767_SetOutputRangeDA takes a UInteger array, so each of these Integer codes (0 to 3)
	''' must be converted before it is stored there; the array is marshaled as a pointer to its
	''' first element.
	''' </summary>
	Public Const PCH2767_OUTPUT_0_P5000 As Integer = 0
	Public Const PCH2767_OUTPUT_0_P10000 As Integer = 1
	Public Const PCH2767_OUTPUT_N5000_P5000 As Integer = 2
	Public Const PCH2767_OUTPUT_N10000_P10000 As Integer = 3

    ''' <summary>
    ''' Read, Write and ReadWrite are consecutive values, not bits, while Create (&amp;H1000) and
    ''' Text (&amp;H4000) sit in separate high bits, so for example modeWrite Or modeCreate gives
    ''' &amp;H1001 for the Mode argument of PCH2767_CreateFileObject.
    ''' </summary>
    Public Const PCH2767_modeRead As Integer = &H0
    Public Const PCH2767_modeWrite As Integer = &H1
    Public Const PCH2767_modeReadWrite As Integer = &H2
    Public Const PCH2767_modeCreate As Integer = &H1000
    Public Const PCH2767_typeText As Integer = &H4000
    ''' <summary>
    ''' Each FIFO length doubles the previous one, from 1024 up to 32768 (2 to the power 10 through
    ''' 15).
    ''' </summary>
    Public Const FIFO_IDT7202_LENGTH As Integer = 1024
    Public Const FIFO_IDT7203_LENGTH As Integer = 2048
    Public Const FIFO_IDT7204_LENGTH As Integer = 4096
    Public Const FIFO_IDT7205_LENGTH As Integer = 8192
    Public Const FIFO_IDT7206_LENGTH As Integer = 16384
    Public Const FIFO_IDT7207_LENGTH As Integer = 32768

    ''' <summary>
    ''' These four codes are the values passed as RegisterID to PCH2767_GetDeviceAddr.
    ''' </summary>
    Public Const PCH2767_REG_MEM_PLXCHIP As Integer = &H0
    Public Const PCH2767_REG_IO_PLXCHIP As Integer = &H1
    Public Const PCH2767_REG_MEM_CPLD As Integer = &H2
    Public Const PCH2767_REG_IO_CPLD As Integer = &H3
#End Region

#Region "Structure Definitions"
    ''' <summary>
    ''' Every field is a 32-bit Integer and the structure uses VB's default sequential layout, so
    ''' the native side reads fields by position; reordering, inserting or retyping a field shifts
    ''' every later one.
    ''' </summary>
    Public Structure PCH2767_PARA_DA
        Public bEnableTimer0 As Integer
        Public Frequency0 As Integer
        Public bEnableTimer1 As Integer
        Public Frequency1 As Integer
        Public TriggerSource As Integer
        Public OutTriggerEdge As Integer
        Public bClockOutput As Integer
        Public bImmediateClkOut As Integer
        Public ClockOutputNum As Integer
    End Structure

    ''' <summary>
    ''' Filled in by PCH2767_GetDeviceStatusDA through a ByRef pointer; the fields form two
    ''' identical groups of three flags, with suffixes 0 and 1.
    ''' </summary>
    Public Structure PCH2767_STATUS_DA
        Public bOverflow0 As Integer
        Public bHalf0 As Integer
        Public bNotEmpty0 As Integer
        Public bOverflow1 As Integer
        Public bHalf1 As Integer
        Public bNotEmpty1 As Integer
    End Structure
#End Region

#Region "Declare Function"
    ''' <summary>
    ''' Declare without Ansi or Unicode defaults to ANSI marshaling for strings, and each Boolean
    ''' return is marshaled as a 4-byte Win32 BOOL.
    ''' </summary>
    Public Declare Function PCH2767_CreateDevice Lib "PCH2767" (ByVal DeviceLgcID As Integer) As IntPtr
    Public Declare Function PCH2767_CreateDeviceEx Lib "PCH2767" (ByVal DevicePhysID As Integer) As IntPtr
    Public Declare Function PCH2767_GetDeviceCount Lib "PCH2767" (ByVal hDevice As IntPtr) As Integer
    ''' <summary>
    ''' Both IDs are ByRef UInteger, so the caller's variables receive the values written by the
    ''' native call.
    ''' </summary>
    Public Declare Function PCH2767_GetDeviceCurrentID Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef DeviceLgcID As UInteger, ByRef DevicePhysID As UInteger) As Boolean
    Public Declare Function PCH2767_ListDeviceDlg Lib "PCH2767" (ByVal hDevice As IntPtr) As Boolean
    Public Declare Function PCH2767_ReleaseDevice Lib "PCH2767" (ByVal hDevice As IntPtr) As Boolean
    ''' <summary>
    ''' ResetDeviceDA, SaveParaDA, LoadParaDA and ResetParaDA all take the same structure ByRef, so
    ''' the callee receives its address and may read or overwrite the caller's copy.
    ''' </summary>
    Public Declare Function PCH2767_ResetDeviceDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef pDAPara As PCH2767_PARA_DA) As Boolean
    Public Declare Function PCH2767_SetDeviceFreqDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal Frequency As UInteger, ByVal nTimerChannel As Integer) As Boolean
    Public Declare Function PCH2767_SetOutputRangeDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal OutputRange() As UInteger) As Boolean
    Public Declare Function PCH2767_ClearFIFODA Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Boolean
    Public Declare Function PCH2767_InitDeviceDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal ClockSource As Integer, ByVal nDAChannel As Integer) As Boolean
    Public Declare Function PCH2767_StartDeviceDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Boolean
    Public Declare Function PCH2767_StopDeviceDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Boolean
    Public Declare Function PCH2767_GetDeviceStatusDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef pDAStatus As PCH2767_STATUS_DA) As Boolean
    ''' <summary>
    ''' pDABuffer is a single ByRef UInteger, so the callee gets the address of that one variable;
    ''' to hand over a block, pass the first element of a UInteger array holding at least
    ''' nWriteSizeWords entries.
    ''' </summary>
    Public Declare Function PCH2767_WriteDeviceProDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef pDABuffer As UInteger, ByVal nWriteSizeWords As UInteger, ByVal nDAChannel As Integer) As Boolean
    Public Declare Function PCH2767_ReleaseDeviceDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Boolean
    Public Declare Function PCH2767_SaveParaDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef pDAPara As PCH2767_PARA_DA) As Boolean
    Public Declare Function PCH2767_LoadParaDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef pDAPara As PCH2767_PARA_DA) As Boolean
    Public Declare Function PCH2767_ResetParaDA Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef pDAPara As PCH2767_PARA_DA) As Boolean
    Public Declare Function PCH2767_GetDeviceAddr Lib "PCH2767" (ByVal hDevice As IntPtr, ByRef LinearAddr As UInteger, ByRef PhysAddr As UInteger, ByVal RegisterID As Integer) As Boolean
    ''' <summary>
    ''' The UInteger array is passed as a pointer to its first element and must be allocated large
    ''' enough before the call.
    ''' </summary>
    Public Declare Function PCH2767_GetDeviceBar Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal pulPCIBar() As UInteger) As Boolean
    Public Declare Function PCH2767_WriteRegisterByte Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger, ByVal Value As Byte) As Boolean
    ''' <summary>
    ''' WriteRegisterWord and WritePortWord take the value as Integer, while ReadRegisterWord
    ''' returns UShort and ReadPortWord returns Integer, so callers convert between these types
    ''' themselves.
    ''' </summary>
    Public Declare Function PCH2767_WriteRegisterWord Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger, ByVal Value As Integer) As Boolean
    Public Declare Function PCH2767_WriteRegisterULong Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger, ByVal Value As UInteger) As Boolean
    Public Declare Function PCH2767_ReadRegisterByte Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger) As Byte
    Public Declare Function PCH2767_ReadRegisterWord Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger) As UShort
    Public Declare Function PCH2767_ReadRegisterULong Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger) As UInteger
    Public Declare Function PCH2767_WritePortByte Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nPort As UInteger, ByVal Value As Byte) As Boolean
    Public Declare Function PCH2767_WritePortWord Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nPort As UInteger, ByVal Value As Integer) As Boolean
    Public Declare Function PCH2767_WritePortULong Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nPort As UInteger, ByVal Value As UInteger) As Boolean
    Public Declare Function PCH2767_ReadPortByte Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nPort As UInteger) As Byte
    Public Declare Function PCH2767_ReadPortWord Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nPort As UInteger) As Integer
    Public Declare Function PCH2767_ReadPortULong Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal nPort As UInteger) As UInteger
    ''' <summary>
    ''' The IntPtr returned here is the hFileObject that the WriteFile, ReadFile, SetFileOffset,
    ''' GetFileLength and ReleaseFile calls below take.
    ''' </summary>
    Public Declare Function PCH2767_CreateFileObject Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal strFileName As String, ByVal Mode As Integer) As IntPtr
    ''' <summary>
    ''' WriteFile counts its size in bytes, unlike the word count of PCH2767_WriteDeviceProDA; a
    ''' buffer of n UInteger elements is 4 times n bytes.
    ''' </summary>
    Public Declare Function PCH2767_WriteFile Lib "PCH2767" (ByVal hFileObject As IntPtr, ByRef pDataBuffer As UInteger, ByVal nWriteSizeBytes As UInteger) As Boolean
    Public Declare Function PCH2767_ReadFile Lib "PCH2767" (ByVal hFileObject As IntPtr, ByRef pDataBuffer As UInteger, ByVal nOffsetBytes As Integer, ByVal nReadSizeBytes As Integer) As Boolean
    Public Declare Function PCH2767_SetFileOffset Lib "PCH2767" (ByVal hFileObject As IntPtr, ByVal nOffsetBytes As Integer) As Boolean
    Public Declare Function PCH2767_GetFileLength Lib "PCH2767" (ByVal hFileObject As IntPtr) As UInteger
    Public Declare Function PCH2767_ReleaseFile Lib "PCH2767" (ByVal hFileObject As IntPtr) As Boolean
    ''' <summary>
    ''' Returns a 64-bit ULong, so disk sizes beyond 4 GB fit, while GetFileLength above returns a
    ''' 32-bit UInteger.
    ''' </summary>
    Public Declare Function PCH2767_GetDiskFreeBytes Lib "PCH2767" (ByVal strDiskName As String) As ULong
    Public Declare Function PCH2767_CreateSystemEvent Lib "PCH2767" () As IntPtr
    Public Declare Function PCH2767_ReleaseSystemEvent Lib "PCH2767" (ByVal hEvent As IntPtr) As Boolean
    Public Declare Function PCH2767_kbhit Lib "PCH2767" () As Boolean
    Public Declare Function PCH2767_getch Lib "PCH2767" () As UInteger
    ''' <summary>
    ''' Parameter names and values go out as ANSI strings under the default Declare marshaling.
    ''' </summary>
    Public Declare Function PCH2767_SaveParaInt Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal strParaName As String, ByVal nValue As Integer) As Boolean
    Public Declare Function PCH2767_LoadParaInt Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal strParaName As String, ByVal nDefaultVal As Integer) As UInteger
    Public Declare Function PCH2767_SaveParaString Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal strParaName As String, ByVal strParaVal As String) As Boolean
    Public Declare Function PCH2767_LoadParaString Lib "PCH2767" (ByVal hDevice As IntPtr, ByVal strParaName As String, ByVal strParaVal As String, ByVal strDefaultVal As String) As Boolean
    ''' <summary>
    ''' Both error calls take the function name as a string key.
    ''' </summary>
    Public Declare Function PCH2767_GetLastErrorEx Lib "PCH2767" (ByVal strFuncName As String, ByVal strErrorMsg As String) As UInteger
    Public Declare Function PCH2767_RemoveLastErrorEx Lib "PCH2767" (ByVal strFuncName As String) As Boolean
#End Region

End Module
End Namespace
