' Declares the entry points of the native ART2000 library so managed code can drive the board:
' open a device by base address, read AD samples, keep AD parameters, write DA values, do raw port
' I/O, manage data files, events, threads and delays. The Integer handle returned by
' ART2000_CreateDevice is the hDevice argument to the device calls, and ART2000_ReleaseDevice
' takes it back. With Option Strict Off, Integer arguments narrow implicitly to the Short
' parameters.
Option Strict Off
Option Explicit On

Namespace Sys
Module ART2000

    ''' <summary>
    ''' Two Integer fields, passed ByRef to the AD functions, which receive them as a reference to
    ''' this structure.
    ''' </summary>
    Public Structure ART2000_PARA_AD
        Dim FirstChannel As Integer
        Dim LastChannel As Integer
    End Structure

    ''' <summary>
    ''' Read, write and read-write are plain values 0, 1 and 2, while create and text are separate
    ''' bits, so they combine with Or: ART2000_modeWrite Or ART2000_modeCreate gives &amp;H1001,
    ''' which still fits the Short Mode argument.
    ''' </summary>
    Public Const ART2000_modeRead As Integer = &H0
    Public Const ART2000_modeWrite As Integer = &H1
    Public Const ART2000_modeReadWrite As Integer = &H2
    Public Const ART2000_modeCreate As Integer = &H1000
    Public Const ART2000_typeText As Integer = &H4000

	Declare Function ART2000_CreateDevice Lib "ART2000" (ByVal BaseAddress As Short) As Integer
	Declare Function ART2000_GetCurrentBaseAddr Lib "ART2000" (ByVal hDevice As Integer) As Integer
    Declare Function ART2000_ReleaseDevice Lib "ART2000" (ByVal hDevice As Integer) As Integer
	''' <summary>
	''' Passing the first element of a Short array ByRef hands the native code the start of the
	''' buffer; sizes are counted in 16-bit words and the count actually read comes back in
	''' nRetSizeWords.
	''' </summary>
	Declare Function ART2000_ReadDeviceAD Lib "ART2000" (ByVal hDevice As Integer, ByRef ADBuffer As Short, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Integer, ByRef pADPara As ART2000_PARA_AD) As Boolean
	Declare Function ART2000_SaveParaAD Lib "ART2000" (ByVal hDevice As Integer, ByRef pADPara As ART2000_PARA_AD) As Boolean
	Declare Function ART2000_LoadParaAD Lib "ART2000" (ByVal hDevice As Integer, ByRef pADPara As ART2000_PARA_AD) As Boolean
	Declare Function ART2000_ResetParaAD Lib "ART2000" (ByVal hDevice As Integer, ByRef pADPara As ART2000_PARA_AD) As Boolean
	''' <summary>
	''' pBaseAddr is ByRef so the stored address is written back, whereas ART2000_SaveBaseAddr takes
	''' its value ByVal.
	''' </summary>
	Declare Function ART2000_LoadBaseAddr Lib "ART2000" (ByVal hTDevice As Integer, ByRef pBaseAddr As Short) As Boolean
	Declare Function ART2000_SaveBaseAddr Lib "ART2000" (ByVal hTDevice As Integer, ByVal wBaseAddr As Short) As Boolean
	Declare Function ART2000_WriteDeviceProDA Lib "ART2000" (ByVal hDevice As Integer, ByVal nDAData As Short, ByVal nDAChannel As Integer) As Boolean
	''' <summary>
	''' Byte, word and Uinteger variants differ only in the width of Value: Byte, Short or 32-bit
	''' Integer.
	''' </summary>
	Declare Function ART2000_WritePortByte Lib "ART2000" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Byte) As Boolean
	Declare Function ART2000_WritePortWord Lib "ART2000" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Short) As Boolean
	Declare Function ART2000_WritePortUinteger Lib "ART2000" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Integer) As Boolean
    Declare Function ART2000_ReadPortByte Lib "ART2000" (ByVal hDevice As Integer, ByVal nPort As Short) As Byte
    Declare Function ART2000_ReadPortWord Lib "ART2000" (ByVal hDevice As Integer, ByVal nPort As Short) As Short
    Declare Function ART2000_ReadPortUinteger Lib "ART2000" (ByVal hDevice As Integer, ByVal nPort As Short) As Integer
    Declare Function ART2000_CreateFileObject Lib "ART2000" (ByVal hDevice As Integer, ByVal strFileName As String, ByVal Mode As Short) As Integer
    ''' <summary>
    ''' Sizes here are in bytes although the buffer is Short, so 512 samples take nWriteSizeBytes =
    ''' 1024.
    ''' </summary>
    Declare Function ART2000_WriteFile Lib "ART2000" (ByVal hFileObject As Integer, ByRef pDataBuffer As Short, ByVal nWriteSizeBytes As Integer) As Boolean
    Declare Function ART2000_ReadFile Lib "ART2000" (ByVal hFileObject As Integer, ByRef pDataBuffer As Short, ByVal nOffsetBytes As Integer, ByVal nReadSizeBytes As Integer) As Boolean
    Declare Function ART2000_SetFileOffset Lib "ART2000" (ByVal hFileObject As Integer, ByVal nOffsetBytes As Integer) As Boolean
    Declare Function ART2000_GetFileLength Lib "ART2000" (ByVal hFileObject As Integer) As Integer
    Declare Function ART2000_ReleaseFile Lib "ART2000" (ByVal hFileObject As Integer) As Boolean
    ''' <summary>
    ''' Long is 64-bit in Visual Basic, so the byte count is not limited to the 32-bit range.
    ''' </summary>
    Declare Function ART2000_GetDiskFreeBytes Lib "ART2000" (ByVal strDiskName As String) As Long
    Declare Function ART2000_CreateSystemEvent Lib "ART2000" () As Integer
    Declare Function ART2000_ReleaseSystemEvent Lib "ART2000" (ByVal hEvent As Integer) As Boolean
    ''' <summary>
    ''' hThread is ByRef and receives the handle later passed to ART2000_TerminateVBThread.
    ''' </summary>
    Declare Function ART2000_CreateVBThread Lib "ART2000" (ByRef hThread As Integer, ByVal StartThread As Integer) As Boolean
    Declare Function ART2000_TerminateVBThread Lib "ART2000" (ByVal hThreadHandle As Integer) As Boolean
    Declare Function ART2000_DelayTimeUs Lib "ART2000" (ByVal hDevice As Integer, ByVal nTimeUs As Integer) As Boolean

End Module
End Namespace
