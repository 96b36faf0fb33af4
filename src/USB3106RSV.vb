' Gives Visual Basic callers named constants and bindings to native functions in USB3106.dll for
' device setup, discovery, calibration, identity queries, file I/O, console input, delays and
' timing. The constants are the values passed as mode arguments to those functions. The file
' functions form one sequence: USB3106_FILE_Create returns an IntPtr handle, which Read, Write,
' GetLength and SetOffset take, and Release is called last with the same handle.
Option Explicit On
Option Strict On

Imports System
Namespace Sys
Module USB3106RSV

    '----- USB3106_FILE.INI -----
    ' --- ファイル オプション モードの値 ---
    Public Const USB3106_FILE_OPTMODE_CREATE_NEW As Integer = 1
    ''' <summary>
    ''' These values go to USB3106_FILE_Create as nOptMode; they start at 1, so 0 is not one of the
    ''' named modes.
    ''' </summary>
    Public Const USB3106_FILE_OPTMODE_CREATE_ALWAYS As Integer = 2
    Public Const USB3106_FILE_OPTMODE_OPEN_EXISTING As Integer = 3
    Public Const USB3106_FILE_OPTMODE_OPEN_ALWAYS As Integer = 4

    ' --- ファイル ベース モードの値 ---
    Public Const USB3106_FILE_BASEMODE_BEGIN As Integer = 0
    ''' <summary>
    ''' These values go to USB3106_FILE_SetOffset as nBaseMode, alongside a signed nOffsetBytes.
    ''' </summary>
    Public Const USB3106_FILE_BASEMODE_CURRENT As Integer = 1
    Public Const USB3106_FILE_BASEMODE_END As Integer = 2


    '----- USB3106_TIME.INI -----
    ' --- 時間の単位タイプ値 ---
    Public Const USB3106_UNIT_TYPE_NS As Integer = 0
    ''' <summary>
    ''' USB3106_AUX_GetCPUTime takes one of these as nUnitType and has a ByRef Integer pRetUnitType
    ''' output of the same kind.
    ''' </summary>
    Public Const USB3106_UNIT_TYPE_US As Integer = 1
    Public Const USB3106_UNIT_TYPE_MS As Integer = 2
    Public Const USB3106_UNIT_TYPE_S As Integer = 3
    Public Const USB3106_UNIT_TYPE_M As Integer = 4
    Public Const USB3106_UNIT_TYPE_H As Integer = 5
    Public Const USB3106_UNIT_TYPE_D As Integer = 6
    Public Const USB3106_UNIT_TYPE_AUTO As Integer = 7

#Region "Reserved"

    '----- USB3106_DEV.INI -----
    Public Declare Function USB3106_DEV_ConfigDialog Lib "USB3106.dll" (ByVal hDevice As IntPtr) As Boolean

    '----- USB3106_AIO.INI -----
    Public Declare Function USB3106_DEV_Find Lib "USB3106.dll" (ByVal bLgcIdxList() As Integer, ByVal bPhysIdxList() As Integer, ByVal bUsedList() As Integer, ByVal nDemandCnt As UInteger, ByRef pFoundCnt As UInteger) As Boolean
    ''' <summary>
    ''' In USB3106_DEV_Find, the three Integer arrays are reference types, so ByVal still hands the
    ''' native side the array storage. The count is read back through pFoundCnt.
    ''' </summary>
    Public Declare Function USB3106_AI_IsCaled Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByRef pCaled As Integer) As Boolean
    Public Declare Function USB3106_AI_SelfCal Lib "USB3106.dll" (ByVal hDevice As IntPtr) As Boolean
    Public Declare Function USB3106_AO_IsCaled Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByRef pCaled As Integer) As Boolean
    Public Declare Function USB3106_AO_SelfCal Lib "USB3106.dll" (ByVal hDevice As IntPtr) As Boolean

    '----- USB3106_GET.INI -----
    Public Declare Function USB3106_DEV_GetPhysIdx Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByRef pPhysIdx As UInteger) As Boolean
    ''' <summary>
    ''' Each getter here returns its result through a ByRef UInteger output, and each setter takes a
    ''' ByVal UInteger.
    ''' </summary>
    Public Declare Function USB3106_DEV_SetPhysIdx Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByVal nPhysIdx As UInteger) As Boolean
    Public Declare Function USB3106_DEV_GetVersion Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByRef pDllVer As UInteger, ByRef pDriverVer As UInteger, ByRef pFirmwareVer As UInteger) As Boolean
    Public Declare Function USB3106_DEV_GetSerialNum Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByRef pSerialNum As UInteger) As Boolean
    Public Declare Function USB3106_DEV_GetUserPID Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByRef pUserPID As UInteger) As Boolean
    Public Declare Function USB3106_DEV_SetUserPID Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByVal nUserPID As UInteger) As Boolean
    Public Declare Function USB3106_DEV_GetPowerMode Lib "USB3106.dll" (ByVal hDevice As IntPtr, ByRef pPowerMode As UInteger) As Boolean

    '----- USB3106_FILE.INI -----
    Public Declare Function USB3106_FILE_Create Lib "USB3106.dll" (ByVal strFileName As String, ByVal nOptMode As Integer) As IntPtr
    ''' <summary>
    ''' pDataBuffer is a raw pointer, so the caller must supply pinned or unmanaged memory of at
    ''' least nSizeBytes.
    ''' </summary>
    Public Declare Function USB3106_FILE_Read Lib "USB3106.dll" (ByVal hFile As IntPtr, ByVal pDataBuffer As IntPtr, ByVal nSizeBytes As UInteger) As UInteger
    Public Declare Function USB3106_FILE_Write Lib "USB3106.dll" (ByVal hFile As IntPtr, ByVal pDataBuffer As IntPtr, ByVal nSizeBytes As UInteger) As UInteger
    Public Declare Function USB3106_FILE_GetLength Lib "USB3106.dll" (ByVal hFile As IntPtr) As UInt64
    ''' <summary>
    ''' nOffsetBytes is a 64-bit Long, which matches the UInt64 range of GetLength.
    ''' </summary>
    Public Declare Function USB3106_FILE_SetOffset Lib "USB3106.dll" (ByVal hFile As IntPtr, ByVal nOffsetBytes As Long, ByVal nBaseMode As Integer) As Boolean
    Public Declare Function USB3106_FILE_GetDiskFreeBytes Lib "USB3106.dll" (ByVal strDiskName As String) As UInt64
    Public Declare Function USB3106_FILE_Release Lib "USB3106.dll" (ByVal hFile As IntPtr) As Boolean

    '----- USB3106_AUX.INI -----
    Public Declare Function USB3106_AUX_kbhit Lib "USB3106.dll" () As Boolean
    Public Declare Function USB3106_AUX_getch Lib "USB3106.dll" () As Byte
    ''' <summary>
    ''' nMicrosecond is a UInteger, so one call can request at most 4,294,967,295 µs, about 71.6
    ''' minutes.
    ''' </summary>
    Public Declare Function USB3106_AUX_DelayTime Lib "USB3106.dll" (ByVal nMicrosecond As UInteger) As Boolean
    ''' <summary>
    ''' strUnitType is a ByRef Byte, so the native side receives the address of a single byte.
    ''' </summary>
    Public Declare Function USB3106_AUX_GetCPUTime Lib "USB3106.dll" (ByVal nUnitType As Integer, ByRef pRetUnitType As Integer, ByRef strUnitType As Byte) As Double

#End Region

End Module
End Namespace
