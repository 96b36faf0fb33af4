' Binds a Visual Basic program to the native PXI9622 library through Declare entry points for
' device, acquisition, counter, digital I/O, register, port, file, event and thread calls. It also
' defines the parameter and status records the library reads and fills, and the integer codes that
' go into them. Each call that takes hDevice takes it first, and the library passes data back
' through ByRef arguments. No state is kept here; it all lives behind the handles the native calls
' return.
Option Strict Off
Option Explicit On
Namespace Sys
Module PXI9622

    ''' <summary>
    ''' Passed ByRef to the init, save and load calls. A VB structure is laid out sequentially, so
    ''' these sixteen 4-byte fields must keep this order and type. Reordering, resizing or inserting
    ''' one shifts every later field to the wrong offset.
    ''' </summary>
    Structure PXI9622_PARA_AD      'AD parameters

        ''' <summary>
        ''' Takes a PXI9622_ADMODE_ code; GroupInterval and LoopsOfGroup below are named for the
        ''' group mode.
        ''' </summary>
        Dim ADMode As Integer
        ''' <summary>
        ''' The channel bounds are plain integers, and nothing in this module checks that
        ''' FirstChannel is not above LastChannel.
        ''' </summary>
        Dim FirstChannel As Integer
        Dim LastChannel As Integer
        Dim Frequency As Integer
        ''' <summary>
        ''' Takes a PXI9622_INPUT_ code, e.g. PXI9622_INPUT_N5000_P5000mV stores 1, not a voltage.
        ''' </summary>
        Dim InputRange As Integer
        Dim GroupInterval As Integer
        Dim LoopsOfGroup As Integer
        ''' <summary>
        ''' Holds a PXI9622_GAINS_ index, not the multiplier: PXI9622_GAINS_5MULT is stored as 2.
        ''' </summary>
        Dim Gains As Integer
        ''' <summary>
        ''' TriggerMode, TriggerSource, TriggerType and TriggerDir take codes from the TRIGMODE,
        ''' TRIGSRC, TRIGTYPE and TRIGDIR groups respectively.
        ''' </summary>
        Dim TriggerMode As Integer
        Dim TriggerSource As Integer
        Dim TriggerType As Integer
        ''' <summary>
        ''' TrigLevelVolt is a free Integer with no matching code group in this module.
        ''' </summary>
        Dim TrigLevelVolt As Integer
        Dim TriggerDir As Integer
        ''' <summary>
        ''' ClockSource takes a CLOCKSRC code.
        ''' </summary>
        Dim ClockSource As Integer
        ''' <summary>
        ''' Despite its prefix this is an Integer holding PXI9622_CLOCKOUT_DISABLE or _ENABLE, which
        ''' keeps the 4-byte slot the layout needs.
        ''' </summary>
        Dim bClockOutput As Integer
        ''' <summary>
        ''' Takes PXI9622_GNDMODE_SE or PXI9622_GNDMODE_DI.
        ''' </summary>
        Dim GroundingMode As Integer

    End Structure

    ''' <summary>
    ''' Filled in place by PXI9622_GetDevStatusProAD; the same sequential-layout rule applies to its
    ''' three 4-byte flags.
    ''' </summary>
    Structure PXI9622_STATUS_AD        'AD Status
        Dim bNotEmpty As Integer
        Dim bHalf As Integer
        Dim bOverflow As Integer
    End Structure

    ''' <summary>
    ''' Each group below numbers its choices from 0, so a value is only meaningful in the field its
    ''' prefix names.
    ''' </summary>
    Public Const PXI9622_ADMODE_SEQUENCE As Integer = 0
    Public Const PXI9622_ADMODE_GROUP As Integer = 1

    Public Const PXI9622_INPUT_N10000_P10000mV As Integer = 0
    Public Const PXI9622_INPUT_N5000_P5000mV As Integer = 1
    Public Const PXI9622_INPUT_N2500_P2500mV As Integer = 2
    Public Const PXI9622_INPUT_0_P10000mV As Integer = 3
    Public Const PXI9622_INPUT_0_P5000mV As Integer = 4

    Public Const PXI9622_GAINS_1MULT As Integer = 0
    Public Const PXI9622_GAINS_2MULT As Integer = 1
    Public Const PXI9622_GAINS_5MULT As Integer = 2
    Public Const PXI9622_GAINS_10MULT As Integer = 3

    Public Const PXI9622_TRIGMODE_SOFT As Integer = 0
    Public Const PXI9622_TRIGMODE_POST As Integer = 1
    Public Const PXI9622_TRIGSRC_ATR As Integer = 0
    Public Const PXI9622_TRIGSRC_DTR As Integer = 1
    Public Const PXI9622_TRIGTYPE_EDGE As Integer = 0
    Public Const PXI9622_TRIGTYPE_PULSE As Integer = 1
    Public Const PXI9622_TRIGDIR_NEGATIVE As Integer = 0
    Public Const PXI9622_TRIGDIR_POSITIVE As Integer = 1
    Public Const PXI9622_TRIGDIR_POSIT_NEGAT As Integer = 2

    Public Const PXI9622_CLOCKSRC_IN As Integer = 0
    Public Const PXI9622_CLOCKSRC_OUT As Integer = 1
    Public Const PXI9622_CLOCKOUT_DISABLE As Integer = 0
    Public Const PXI9622_CLOCKOUT_ENABLE As Integer = 1

    Public Const PXI9622_GNDMODE_SE As Integer = 0
    Public Const PXI9622_GNDMODE_DI As Integer = 1

    ''' <summary>
    ''' No field of PXI9622_PARA_AD takes these six codes.
    ''' </summary>
    Public Const PXI9622_GATEMODE_POSITIVE_0 As Integer = 0
    Public Const PXI9622_GATEMODE_RISING_1 As Integer = 1
    Public Const PXI9622_GATEMODE_POSITIVE_2 As Integer = 2
    Public Const PXI9622_GATEMODE_POSITIVE_3 As Integer = 3
    Public Const PXI9622_GATEMODE_POSITIVE_4 As Integer = 4
    Public Const PXI9622_GATEMODE_RISING_5 As Integer = 5

    ''' <summary>
    ''' The first three are alternative values, while modeCreate and typeText are single bits
    ''' combined with Or. For example, PXI9622_modeWrite Or PXI9622_modeCreate gives &amp;H1001, and
    ''' adding PXI9622_typeText gives &amp;H5001 (20481), which still fits the Short Mode of
    ''' PXI9622_CreateFileObject.
    ''' </summary>
    Public Const PXI9622_modeRead As Integer = &H0
    Public Const PXI9622_modeWrite As Integer = &H1
    Public Const PXI9622_modeReadWrite As Integer = &H2
    Public Const PXI9622_modeCreate As Integer = &H1000
    Public Const PXI9622_typeText As Integer = &H4000
    ''' <summary>
    ''' The lengths double at each step from 1024 to 32768, so any half length is exact, e.g.
    ''' FIFO_IDT7204_LENGTH \ 2 = 2048.
    ''' </summary>
    Public Const FIFO_IDT7202_LENGTH As Integer = 1024
    Public Const FIFO_IDT7203_LENGTH As Integer = 2048
    Public Const FIFO_IDT7204_LENGTH As Integer = 4096
    Public Const FIFO_IDT7205_LENGTH As Integer = 8192
    Public Const FIFO_IDT7206_LENGTH As Integer = 16384
    Public Const FIFO_IDT7207_LENGTH As Integer = 32768

    ''' <summary>
    ''' Each Declare binds to the export of the same name in the PXI9622 library. String arguments
    ''' are marshalled as ANSI, the Declare default, and all handles are 32-bit Integers.
    ''' </summary>
    Declare Function PXI9622_CreateDevice Lib "PXI9622" (ByVal DeviceLgcID As Integer) As Integer
    Declare Function PXI9622_GetDeviceCount Lib "PXI9622" (ByVal hDevice As Integer) As Short
    Declare Function PXI9622_GetDeviceCurrentID Lib "PXI9622" (ByVal hDevice As Integer, ByRef DeviceLgcID As Integer, ByRef DevicePhysID As Integer) As Boolean
    Declare Function PXI9622_ListDeviceDlg Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    Declare Function PXI9622_ReleaseDevice Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    Declare Function PXI9622_ADCalibration Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    Declare Function PXI9622_InitDeviceProAD Lib "PXI9622" (ByVal hDevice As Integer, ByRef pADPara As PXI9622_PARA_AD) As Boolean
    Declare Function PXI9622_StartDeviceProAD Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    Declare Function PXI9622_GetDevStatusProAD Lib "PXI9622" (ByVal hDevice As Integer, ByRef pADStatus As PXI9622_STATUS_AD) As Boolean
    ''' <summary>
    ''' ByRef ADBuffer passes the address of a single Short, so a buffer is passed as its first
    ''' element. The array must hold at least nReadSizeWords elements, because the native side sees
    ''' only the address, and the count actually read comes back in nRetSizeWords.
    ''' </summary>
    Declare Function PXI9622_ReadDeviceProAD_Npt Lib "PXI9622" (ByVal hDevice As Integer, ByRef ADBuffer As Short, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Long) As Boolean
    Declare Function PXI9622_ReadDeviceProAD_Half Lib "PXI9622" (ByVal hDevice As Integer, ByRef ADBuffer As Short, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Long) As Boolean
    Declare Function PXI9622_StopDeviceProAD Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    Declare Function PXI9622_ReleaseDeviceProAD Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    ''' <summary>
    ''' hEvent is a handle such as the one PXI9622_CreateSystemEvent returns.
    ''' </summary>
    Declare Function PXI9622_InitDeviceIntAD Lib "PXI9622" (ByVal hDevice As Integer, ByVal hEvent As Integer, ByVal nFifoHalfLength As Integer, ByRef pADPara As PXI9622_PARA_AD) As Boolean
    Declare Function PXI9622_StartDeviceIntAD Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    ''' <summary>
    ''' Same buffer rule as the program-mode reads, but here the returned count is a 32-bit Integer.
    ''' </summary>
    Declare Function PXI9622_ReadDeviceIntAD Lib "PXI9622" (ByVal hDevice As Integer, ByRef pADBuffer As Short, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Integer) As Boolean
    Declare Function PXI9622_StopDeviceIntAD Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    Declare Function PXI9622_ReleaseDeviceIntAD Lib "PXI9622" (ByVal hDevice As Integer) As Boolean
    Declare Function PXI9622_SaveParaAD Lib "PXI9622" (ByVal hDevice As Integer, ByRef pADPara As PXI9622_PARA_AD) As Boolean
    Declare Function PXI9622_LoadParaAD Lib "PXI9622" (ByVal hDevice As Integer, ByRef pADPara As PXI9622_PARA_AD) As Boolean
    Declare Function PXI9622_SetDeviceCNT Lib "PXI9622" (ByVal hDevice As Integer, ByVal ContrlMode As Integer, ByVal CNTVal As Integer) As Boolean
    Declare Function PXI9622_GetDeviceCNT Lib "PXI9622" (ByVal hDevice As Integer, ByRef pCNTVal As Integer) As Boolean
    ''' <summary>
    ''' The DI and DO states travel as one Byte passed by reference.
    ''' </summary>
    Declare Function PXI9622_GetDeviceDI Lib "PXI9622" (ByVal hDevice As Integer, ByRef bDISts As Byte) As Boolean
    Declare Function PXI9622_SetDeviceDO Lib "PXI9622" (ByVal hDevice As Integer, ByRef bDOSts As Byte) As Boolean
    Declare Function PXI9622_RetDeviceDO Lib "PXI9622" (ByVal hDevice As Integer, ByRef DISts As Byte) As Boolean
    ''' <summary>
    ''' LinearAddr is the value this call returns; the register calls below take it with an offset
    ''' counted in bytes.
    ''' </summary>
    Declare Function PXI9622_GetDeviceAddr Lib "PXI9622" (ByVal hDevice As Integer, ByRef LinearAddr As Integer, ByRef PhysAddr As Integer, ByVal RegisterID As Short) As Boolean
    Declare Function PXI9622_GetDeviceBar Lib "PXI9622" (ByVal hDevice As Integer, ByRef pulPCIBar As Integer) As Boolean
    Declare Function PXI9622_GetDevVersion Lib "PXI9622" (ByVal hDevice As Integer, ByRef pulFmwVersion As Integer, ByRef pulDriverVersion As Integer) As Boolean
    Declare Function PXI9622_WriteRegisterByte Lib "PXI9622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Byte) As Boolean
    Declare Function PXI9622_WriteRegisterWord Lib "PXI9622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Short) As Boolean
    Declare Function PXI9622_WriteRegisterUinteger Lib "PXI9622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Integer) As Boolean
    ''' <summary>
    ''' These reads return the register value itself rather than a success flag.
    ''' </summary>
    Declare Function PXI9622_ReadRegisterByte Lib "PXI9622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Byte
    Declare Function PXI9622_ReadRegisterWord Lib "PXI9622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Short
    Declare Function PXI9622_ReadRegisterUinteger Lib "PXI9622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Integer
    ''' <summary>
    ''' Port numbers are Short, so they must fit in 16 signed bits.
    ''' </summary>
    Declare Function PXI9622_WritePortByte Lib "PXI9622" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Byte) As Boolean
    Declare Function PXI9622_WritePortWord Lib "PXI9622" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Short) As Boolean
    Declare Function PXI9622_WritePortUinteger Lib "PXI9622" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Integer) As Boolean
    Declare Function PXI9622_ReadPortByte Lib "PXI9622" (ByVal hDevice As Integer, ByVal nPort As Short) As Byte
    Declare Function PXI9622_ReadPortWord Lib "PXI9622" (ByVal hDevice As Integer, ByVal nPort As Short) As Short
    Declare Function PXI9622_ReadPortUinteger Lib "PXI9622" (ByVal hDevice As Integer, ByVal nPort As Short) As Integer
    ''' <summary>
    ''' Mode is Short; the Integer mode constants narrow to it implicitly because Option Strict is
    ''' Off.
    ''' </summary>
    Declare Function PXI9622_CreateFileObject Lib "PXI9622" (ByVal hDevice As Integer, ByVal strFileName As String, ByVal Mode As Short) As Integer
    ''' <summary>
    ''' Sizes here are in bytes, not words: 512 Short samples need nWriteSizeBytes = 1024.
    ''' </summary>
    Declare Function PXI9622_WriteFile Lib "PXI9622" (ByVal hFileObject As Integer, ByRef pDataBuffer As Short, ByVal nWriteSizeBytes As Integer) As Boolean
    Declare Function PXI9622_ReadFile Lib "PXI9622" (ByVal hFileObject As Integer, ByRef pDataBuffer As Short, ByVal nOffsetBytes As Integer, ByVal nReadSizeBytes As Integer) As Boolean
    Declare Function PXI9622_SetFileOffset Lib "PXI9622" (ByVal hFileObject As Integer, ByVal nOffsetBytes As Integer) As Boolean
    Declare Function PXI9622_GetFileLength Lib "PXI9622" (ByVal hFileObject As Integer) As Integer
    Declare Function PXI9622_ReleaseFile Lib "PXI9622" (ByVal hFileObject As Integer) As Boolean
    ''' <summary>
    ''' Returns a 64-bit Long.
    ''' </summary>
    Declare Function PXI9622_GetDiskFreeBytes Lib "PXI9622" (ByVal strDiskName As String) As Long
    Declare Function PXI9622_CreateSystemEvent Lib "PXI9622" () As Integer
    Declare Function PXI9622_ReleaseSystemEvent Lib "PXI9622" (ByVal hEvent As Integer) As Boolean
    ''' <summary>
    ''' hThread receives the new thread handle by reference, and RoutineAddr carries the routine
    ''' address as a 32-bit Integer.
    ''' </summary>
    Declare Function PXI9622_CreateVBThread Lib "PXI9622" (ByRef hThread As Integer, ByVal RoutineAddr As Integer) As Boolean
    Declare Function PXI9622_TerminateVBThread Lib "PXI9622" (ByVal hThread As Integer) As Boolean


End Module

End Namespace
