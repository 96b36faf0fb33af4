' Exposes a native acquisition-board library named PXI8757 to Visual Basic through constant codes,
' three marshaled structures and Declare bindings, with no logic of its own. A caller gets an
' Integer device handle from PXI8757_CreateDevice or PXI8757_CreateDeviceEx and passes it as
' hDevice to the other device functions. File and event functions return their own Integer
' handles. Acquisition is declared in three families (Pro, Int and Dma), each with Init, Start,
' read or status, Stop and Release entries, and each Init takes a PXI8757_PARA_AD filled with the
' codes declared here. Status comes back by reference in PXI8757_STATUS_AD or PXI8757_STATUS_DMA.
Imports System
Imports System.Runtime.InteropServices

Namespace Sys
''' <summary>
''' Because this is a Module, every constant and declaration is shared and usable without
''' qualification from code that imports Sys. Each Declare names only the library, so the native
''' file is found when one of these functions is first called. A missing library or export shows up
''' at that call as DllNotFoundException or EntryPointNotFoundException, not at startup.
''' </summary>
Module PXI8757

#Region "Constant Definitions"

#Region "Analog Input Range"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Analog Input Range
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const PXI8757_INPUT_N10000_P10000mV As Integer = (0)
    Public Const PXI8757_INPUT_N5000_P5000mV As Integer = (1)
    Public Const PXI8757_INPUT_N2500_P2500mV As Integer = (2)
    ''' <summary>
    ''' The codes jump from 2 to 4 and no constant has the value 3, so a list index cannot be used
    ''' as a range code by position; map each entry to its constant explicitly.
    ''' </summary>
    Public Const PXI8757_INPUT_0_P10000mV As Integer = (4)
    Public Const PXI8757_INPUT_0_P5000mV As Integer = (5)

#End Region

#Region "Trigger Mode "

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Trigger Mode
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const PXI8757_TRIGMODE_SOFT As Integer = 0
    ''' <summary>
    ''' These codes go into PXI8757_PARA_AD.TriggerMode. The groups below fill TriggerSource,
    ''' TriggerType and TriggerDir in the same structure.
    ''' </summary>
    Public Const PXI8757_TRIGMODE_POST As Integer = 1

#End Region

#Region "Trigger Source"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Trigger Source
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const PXI8757_TRIGSRC_ATR As Integer = 0
    Public Const PXI8757_TRIGSRC_DTR As Integer = 1
    Public Const PXI8757_TRIGSRC_PCI_TRIG0 As Integer = 2

#End Region

#Region "Trigger Type"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Trigger Type
    '//
    '//////////////////////////////////////////////////////////////////////////////////


    Public Const PXI8757_TRIGTYPE_EDGE As Integer = 0
    Public Const PXI8757_TRIGTYPE_PULSE As Integer = 1

#End Region

#Region "Trigger Direction/Direction of Detection"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Trigger Direction/Direction of Detection
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    'For Pulse Type:
    Public Const PXI8757_TRIGDIR_NEGATIVE As Integer = 0  'negative pulse
    Public Const PXI8757_TRIGDIR_POSITIVE As Integer = 1  'positive pulse
    Public Const PXI8757_TRIGDIR_POSIT_NEGAT As Integer = 2  'both negative and positive pulse

#End Region

#Region "AD Clock Source"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// AD Clock Source
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const PXI8757_CLOCKSRC_IN As Integer = 0
    ''' <summary>
    ''' ClockSource in PXI8757_PARA_AD takes one of these two codes.
    ''' </summary>
    Public Const PXI8757_CLOCKSRC_OUT As Integer = 1

#End Region

#Region "Output Clock Source"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Output Clock Source
    '//
    '//////////////////////////////////////////////////////////////////////////////////
    '//PXI8757_OUTCLOCKSRC_CLKIN
    '//PXI8757_OUTCLOCKSRC_TRIGGER0
    '//PXI8757_OUTCLOCKSRC_TRIGGER1
    '//PXI8757_OUTCLOCKSRC_TRIGGER2
    '//PXI8757_OUTCLOCKSRC_TRIGGER3
    '//PXI8757_OUTCLOCKSRC_TRIGGER4
    '//PXI8757_OUTCLOCKSRC_TRIGGER5
    '//PXI8757_OUTCLOCKSRC_TRIGGER6
    '//PXI8757_OUTCLOCKSRC_TRIGGER7

    Public Const PXI8757_OUTCLOCKSRC_CLKIN As Integer = 0
    ''' <summary>
    ''' OUTCLOCKSRC_TRIGGERn equals n + 1 because code 0 belongs to CLKIN. For example, TRIGGER5 is
    ''' 6 and TRIGGER7 is 8, so turning a trigger-line number into its code needs an offset of one.
    ''' </summary>
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER0 As Integer = 1
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER1 As Integer = 2
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER2 As Integer = 3
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER3 As Integer = 4
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER4 As Integer = 5
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER5 As Integer = 6
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER6 As Integer = 7
    Public Const PXI8757_OUTCLOCKSRC_TRIGGER7 As Integer = 8

#End Region

#Region "Maximum segment number"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Maximum segment number
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const MAX_SEGMENT_COUNT As Integer = (128)

#End Region

#Region "Access Mode of CreateFileObject()"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Access Mode of CreateFileObject()
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const PXI8757_modeRead As Integer = (0)
    Public Const PXI8757_modeWrite As Integer = (1)
    Public Const PXI8757_modeReadWrite As Integer = (2)
    Public Const PXI8757_modeCreate As Integer = (4096)  ' You must use this flag if the file doesn't exist
    ''' <summary>
    ''' The create and text flags each use their own bit (4096 is bit 12, 16384 is bit 14), while
    ''' the access modes use 0 to 2, so they combine with Or. PXI8757_modeReadWrite Or
    ''' PXI8757_modeCreate gives 4098, and adding PXI8757_typeText gives 20482, which still fits the
    ''' Short Mode parameter (at most 32767). Because the constants are Integer, Option Strict needs
    ''' CShort on the combined value.
    ''' </summary>
    Public Const PXI8757_typeText As Integer = (16384)  ' file type text

#End Region

#Region "Length of on board FIFO of different IDT model"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '//Length of on board FIFO of different IDT model
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const FIFO_IDT7202_LENGTH As Integer = (1024)
    Public Const FIFO_IDT7203_LENGTH As Integer = (2048)
    Public Const FIFO_IDT7204_LENGTH As Integer = (4096)
    Public Const FIFO_IDT7205_LENGTH As Integer = (8192)
    Public Const FIFO_IDT7206_LENGTH As Integer = (16384)
    ''' <summary>
    ''' Each length is double the one before, from 1024 up to 32768. The last is 2^15, one more than
    ''' the largest Short, so keep these values in Integer variables.
    ''' </summary>
    Public Const FIFO_IDT7207_LENGTH As Integer = (32768)

#End Region

#Region "Register space ID"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Register space ID
    '//
    '//////////////////////////////////////////////////////////////////////////////////

    Public Const PXI8757_REG_MEM_PLXCHIP As Integer = 0
    ''' <summary>
    ''' RegisterID in PXI8757_GetDeviceAddr is a Short, so Option Strict needs CShort on these
    ''' Integer codes; 0 to 3 convert unchanged.
    ''' </summary>
    Public Const PXI8757_REG_IO_PLXCHIP As Integer = 1
    Public Const PXI8757_REG_MEM_CPLD As Integer = 2
    Public Const PXI8757_REG_IO_CPLD As Integer = 3

#End Region

#End Region

#Region "Structure Definitions"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Structure Definitions
    '//
    '//////////////////////////////////////////////////////////////////////////////////

#Region "Setting Parameters"

    ''' <summary>
    ''' A Visual Basic Structure has sequential layout by default, so these 18 Integer fields are
    ''' marshaled as 72 consecutive bytes in declaration order. The native side reads them by
    ''' position, so do not reorder, insert or retype fields. The numbered channel and range fields
    ''' are separate scalars rather than an array, which keeps the structure blittable and needs no
    ''' MarshalAs sizing.
    ''' </summary>
    Public Structure PXI8757_PARA_AD
        Public bChannelArray0 As Integer
        Public bChannelArray1 As Integer
        Public bChannelArray2 As Integer
        Public bChannelArray3 As Integer
        ''' <summary>
        ''' InputRange0 to InputRange3 take the Analog Input Range codes above: 0, 1, 2, 4 or 5.
        ''' </summary>
        Public InputRange0 As Integer
        Public InputRange1 As Integer
        Public InputRange2 As Integer
        Public InputRange3 As Integer
        Public Frequency As Integer
        Public TriggerMode As Integer
        Public TriggerSource As Integer
        Public TriggerType As Integer
        Public TriggerDir As Integer
        Public TrigLevelVolt As Integer
        Public TrigWindow As Integer
        Public ClockSource As Integer
        Public PXIClockSource As Integer
        Public bPXIClockSourceDir As Integer
    End Structure

#End Region

#Region "Returned Status"

    ''' <summary>
    ''' PXI8757_GetDevStatusProAD fills this structure by reference, so it must stay seven Integers,
    ''' 28 bytes, in this order. The b-prefixed fields are Integers, not Booleans, so test them
    ''' against zero: a flag holding 1 compares unequal to True, which converts to -1.
    ''' </summary>
    Public Structure PXI8757_STATUS_AD
        Public bNotEmpty As Integer
        Public bHalf As Integer
        Public bDynamic_Overflow As Integer
        Public bStatic_Overflow As Integer
        Public bConverting As Integer
        Public bTriggerFlag As Integer
        Public nTriggerPos As Integer
    End Structure

    ''' <summary>
    ''' PXI8757_GetDevStatusDmaAD fills this structure by reference. It holds iCurSegmentID, then
    ''' one Integer for each segment ID 0 to 127 (128 fields, matching MAX_SEGMENT_COUNT), then
    ''' bBufferOverflow: 130 Integers, 520 bytes in all. The flags are separate fields so the
    ''' structure stays blittable, but code cannot index them, so reading segment n by number needs
    ''' field-by-field code.
    ''' </summary>
    Public Structure PXI8757_STATUS_DMA
        ''' <summary>
        ''' Since iCurSegmentID comes first, segment n sits at byte offset 4 + 4 × n. Segment 0 is
        ''' at 4, segment 127 at 512, and bBufferOverflow at 516.
        ''' </summary>
        Public iCurSegmentID As Integer
        Public bSegmentSts0 As Integer
        Public bSegmentSts1 As Integer
        Public bSegmentSts2 As Integer
        Public bSegmentSts3 As Integer
        Public bSegmentSts4 As Integer
        Public bSegmentSts5 As Integer
        Public bSegmentSts6 As Integer
        Public bSegmentSts7 As Integer
        Public bSegmentSts8 As Integer
        Public bSegmentSts9 As Integer
        Public bSegmentSts10 As Integer
        Public bSegmentSts11 As Integer
        Public bSegmentSts12 As Integer
        Public bSegmentSts13 As Integer
        Public bSegmentSts14 As Integer
        Public bSegmentSts15 As Integer
        Public bSegmentSts16 As Integer
        Public bSegmentSts17 As Integer
        Public bSegmentSts18 As Integer
        Public bSegmentSts19 As Integer
        Public bSegmentSts20 As Integer
        Public bSegmentSts21 As Integer
        Public bSegmentSts22 As Integer
        Public bSegmentSts23 As Integer
        Public bSegmentSts24 As Integer
        Public bSegmentSts25 As Integer
        Public bSegmentSts26 As Integer
        Public bSegmentSts27 As Integer
        Public bSegmentSts28 As Integer
        Public bSegmentSts29 As Integer
        Public bSegmentSts30 As Integer
        Public bSegmentSts31 As Integer
        Public bSegmentSts32 As Integer
        Public bSegmentSts33 As Integer
        Public bSegmentSts34 As Integer
        Public bSegmentSts35 As Integer
        Public bSegmentSts36 As Integer
        Public bSegmentSts37 As Integer
        Public bSegmentSts38 As Integer
        Public bSegmentSts39 As Integer
        Public bSegmentSts40 As Integer
        Public bSegmentSts41 As Integer
        Public bSegmentSts42 As Integer
        Public bSegmentSts43 As Integer
        Public bSegmentSts44 As Integer
        Public bSegmentSts45 As Integer
        Public bSegmentSts46 As Integer
        Public bSegmentSts47 As Integer
        Public bSegmentSts48 As Integer
        Public bSegmentSts49 As Integer
        Public bSegmentSts50 As Integer
        Public bSegmentSts51 As Integer
        Public bSegmentSts52 As Integer
        Public bSegmentSts53 As Integer
        Public bSegmentSts54 As Integer
        Public bSegmentSts55 As Integer
        Public bSegmentSts56 As Integer
        Public bSegmentSts57 As Integer
        Public bSegmentSts58 As Integer
        Public bSegmentSts59 As Integer
        Public bSegmentSts60 As Integer
        Public bSegmentSts61 As Integer
        Public bSegmentSts62 As Integer
        Public bSegmentSts63 As Integer
        Public bSegmentSts64 As Integer
        Public bSegmentSts65 As Integer
        Public bSegmentSts66 As Integer
        Public bSegmentSts67 As Integer
        Public bSegmentSts68 As Integer
        Public bSegmentSts69 As Integer
        Public bSegmentSts70 As Integer
        Public bSegmentSts71 As Integer
        Public bSegmentSts72 As Integer
        Public bSegmentSts73 As Integer
        Public bSegmentSts74 As Integer
        Public bSegmentSts75 As Integer
        Public bSegmentSts76 As Integer
        Public bSegmentSts77 As Integer
        Public bSegmentSts78 As Integer
        Public bSegmentSts79 As Integer
        Public bSegmentSts80 As Integer
        Public bSegmentSts81 As Integer
        Public bSegmentSts82 As Integer
        Public bSegmentSts83 As Integer
        Public bSegmentSts84 As Integer
        Public bSegmentSts85 As Integer
        Public bSegmentSts86 As Integer
        Public bSegmentSts87 As Integer
        Public bSegmentSts88 As Integer
        Public bSegmentSts89 As Integer
        Public bSegmentSts90 As Integer
        Public bSegmentSts91 As Integer
        Public bSegmentSts92 As Integer
        Public bSegmentSts93 As Integer
        Public bSegmentSts94 As Integer
        Public bSegmentSts95 As Integer
        Public bSegmentSts96 As Integer
        Public bSegmentSts97 As Integer
        Public bSegmentSts98 As Integer
        Public bSegmentSts99 As Integer
        Public bSegmentSts100 As Integer
        Public bSegmentSts101 As Integer
        Public bSegmentSts102 As Integer
        Public bSegmentSts103 As Integer
        Public bSegmentSts104 As Integer
        Public bSegmentSts105 As Integer
        Public bSegmentSts106 As Integer
        Public bSegmentSts107 As Integer
        Public bSegmentSts108 As Integer
        Public bSegmentSts109 As Integer
        Public bSegmentSts110 As Integer
        Public bSegmentSts111 As Integer
        Public bSegmentSts112 As Integer
        Public bSegmentSts113 As Integer
        Public bSegmentSts114 As Integer
        Public bSegmentSts115 As Integer
        Public bSegmentSts116 As Integer
        Public bSegmentSts117 As Integer
        Public bSegmentSts118 As Integer
        Public bSegmentSts119 As Integer
        Public bSegmentSts120 As Integer
        Public bSegmentSts121 As Integer
        Public bSegmentSts122 As Integer
        Public bSegmentSts123 As Integer
        Public bSegmentSts124 As Integer
        Public bSegmentSts125 As Integer
        Public bSegmentSts126 As Integer
        Public bSegmentSts127 As Integer
        ''' <summary>
        ''' Adding or removing a segment field moves this field and breaks the layout that the
        ''' native side writes.
        ''' </summary>
        Public bBufferOverflow As Integer
    End Structure

#End Region

#End Region

#Region "Declaration functions in the PXI8757 library"

    '////////////////////////////////////////////////////////////////////////////////
    '//
    '// Declaration functions in PXI8757.dll
    '//
    '//////////////////////////////////////////////////////////////////////////////////

#Region "General Operation"

    Declare Function PXI8757_CreateDevice Lib "PXI8757" ( _
        ByVal DeviceLgcID As Integer) As Integer

    ''' <summary>
    ''' This has the same return type as PXI8757_CreateDevice but selects the device by
    ''' DevicePhysID. PXI8757_GetDeviceCurrentID reports both IDs for an open handle.
    ''' </summary>
    Declare Function PXI8757_CreateDeviceEx Lib "PXI8757" ( _
      ByVal DevicePhysID As Integer) As Integer

    ''' <summary>
    ''' This takes a device handle, so a handle must exist before the count can be read. The count
    ''' comes back as a Short.
    ''' </summary>
    Declare Function PXI8757_GetDeviceCount Lib "PXI8757" ( _
      ByVal hDevice As Integer) As Short

    ''' <summary>
    ''' Both IDs come back through ByRef Integer arguments, so pass variables to receive them. A
    ''' constant or expression is copied to a temporary, and the result is lost. As in every Declare
    ''' here, the Boolean result is marshaled from a 4-byte Win32 BOOL.
    ''' </summary>
    Declare Function PXI8757_GetDeviceCurrentID Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByRef DeviceLgcID As Integer, _
        ByRef DevicePhysID As Integer) As Boolean

    Declare Function PXI8757_ListDeviceDlg Lib "PXI8757" ( _
      ByVal hDevice As Integer) As Boolean

    Declare Function PXI8757_ReleaseDevice Lib "PXI8757" ( _
        ByVal hDevice As Integer) As Boolean

    ''' <summary>
    ''' Because pADPara is ByRef, the native side gets a pointer to the 72-byte structure, so every
    ''' field is seen exactly as it is laid out above.
    ''' </summary>
    Declare Function PXI8757_InitDeviceProAD Lib "PXI8757" ( _
       ByVal hDevice As Integer, _
       ByRef pADPara As PXI8757_PARA_AD) As Boolean

    Declare Function PXI8757_StartDeviceProAD Lib "PXI8757" ( _
       ByVal hDevice As Integer) As Boolean

    ''' <summary>
    ''' ADBuffer is declared as one ByRef Integer, the usual Visual Basic way to pass an array.
    ''' Passing buf(0) gives the native side the address of the array's first element, so pass an
    ''' array sized for nReadSizeWords, not a single variable. nRetSizeWords comes back by
    ''' reference.
    ''' </summary>
    Declare Function PXI8757_ReadDeviceProAD_Npt Lib "PXI8757" ( _
       ByVal hDevice As Integer, _
       ByRef ADBuffer As Integer, _
       ByVal nReadSizeWords As Integer, _
       ByRef nRetSizeWords As Integer) As Boolean

    ''' <summary>
    ''' This uses the same ByRef pattern as the Init call: the 28-byte status structure is written
    ''' in place.
    ''' </summary>
    Declare Function PXI8757_GetDevStatusProAD Lib "PXI8757" ( _
       ByVal hDevice As Integer, _
       ByRef pADStatus As PXI8757_STATUS_AD) As Boolean

    ''' <summary>
    ''' The signature matches PXI8757_ReadDeviceProAD_Npt, so the same buf(0) convention and ByRef
    ''' returned count apply; only the native entry point differs.
    ''' </summary>
    Declare Function PXI8757_ReadDeviceProAD_Half Lib "PXI8757" ( _
       ByVal hDevice As Integer, _
       ByRef ADBuffer As Integer, _
       ByVal nReadSizeWords As Integer, _
       ByRef nRetSizeWords As Integer) As Boolean

    Declare Function PXI8757_StopDeviceProAD Lib "PXI8757" ( _
       ByVal hDevice As Integer) As Boolean

    Declare Function PXI8757_ReleaseDeviceProAD Lib "PXI8757" ( _
       ByVal hDevice As Integer) As Boolean

    ''' <summary>
    ''' hEvent has the same Integer type as the handle PXI8757_CreateSystemEvent returns. pPara is
    ''' passed ByRef like the other Init calls.
    ''' </summary>
    Declare Function PXI8757_InitDeviceIntAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal hEvent As Integer, _
        ByVal nFifoHalfLength As Integer, _
        ByRef pPara As PXI8757_PARA_AD) As Boolean

    Declare Function PXI8757_StartDeviceIntAD Lib "PXI8757" ( _
        ByVal hDevice As Integer) As Boolean

    ''' <summary>
    ''' Unlike the other read calls, this returns a Short, not a Boolean, so compare its result
    ''' numerically instead of using it directly as a success flag.
    ''' </summary>
    Declare Function PXI8757_ReadDeviceIntAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByRef pADBuffer As Integer, _
        ByVal nReadSizeWords As Integer, _
        ByRef nRetSizeWords As Integer) As Short

    Declare Function PXI8757_StopDeviceIntAD Lib "PXI8757" ( _
        ByVal hDevice As Integer) As Boolean

    Declare Function PXI8757_ReleaseDeviceIntAD Lib "PXI8757" ( _
        ByVal hDevice As Integer) As Boolean

    '   ************** ADDMA ***************

    Declare Function PXI8757_InitDeviceDmaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal hDmaEvent As Integer, _
        ByRef ADBuffer As Integer, _
        ByVal nReadSizeWords As Integer, _
        ByVal nSegmentCount As Integer, _
        ByVal nSegmentSizeWords As Integer, _
        ByRef pADPara As PXI8757_PARA_AD) As Boolean

    ''' <summary>
    ''' PXI8757_InitDeviceDmaAD above describes its buffer with nReadSizeWords, nSegmentCount and
    ''' nSegmentSizeWords. PXI8757_STATUS_DMA has status fields only for segment IDs 0 to 127.
    ''' </summary>
    Declare Function PXI8757_StartDeviceDmaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer) As Boolean


    ''' <summary>
    ''' This writes the 520-byte PXI8757_STATUS_DMA in place, returning the current segment and
    ''' every segment flag in one call.
    ''' </summary>
    Declare Function PXI8757_GetDevStatusDmaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByRef pDMAStatus As PXI8757_STATUS_DMA) As Boolean

    ''' <summary>
    ''' iClrBufferID is the only UInteger in this module, so Option Strict needs CUInt on a segment
    ''' number held in an Integer; IDs 0 to 127 convert unchanged.
    ''' </summary>
    Declare Function PXI8757_SetDevStatusDmaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal iClrBufferID As UInteger) As Boolean

    Declare Function PXI8757_StopDeviceDmaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer) As Boolean

    Declare Function PXI8757_ReleaseDeviceDmaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer) As Boolean

    '   ************** Para Store *************

    Declare Function PXI8757_SaveParaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByRef pADPara As PXI8757_PARA_AD) As Boolean

    ''' <summary>
    ''' Load, save and reset all take the structure ByRef, so the library can read or write it in
    ''' place, and the 72-byte layout rule applies to each.
    ''' </summary>
    Declare Function PXI8757_LoadParaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByRef pADPara As PXI8757_PARA_AD) As Boolean

    Declare Function PXI8757_ResetParaAD Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByRef pADPara As PXI8757_PARA_AD) As Boolean

#End Region

#Region "Register Reading/Writing"

    ''' <summary>
    ''' LinearAddr and PhysAddr come back by reference for the space chosen by RegisterID (the
    ''' PXI8757_REG_* codes). The LinearAddr from here has the type that the register read and write
    ''' functions below take.
    ''' </summary>
    Declare Function PXI8757_GetDeviceAddr Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByRef LinearAddr As Integer, _
        ByRef PhysAddr As Integer, _
        ByVal RegisterID As Short) As Boolean

    Declare Function PXI8757_WriteRegisterByte Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal LinearAddr As Integer, _
        ByVal OffsetBytes As Integer, _
        ByVal Value As Byte) As Boolean

    Declare Function PXI8757_WriteRegisterWord Lib "PXI8757" ( _
         ByVal hDevice As Integer, _
         ByVal LinearAddr As Integer, _
         ByVal OffsetBytes As Integer, _
         ByVal Value As Short) As Boolean

    ''' <summary>
    ''' Value is a signed Integer, so a pattern with bit 31 set is negative. In Visual Basic the
    ''' literal &amp;H80000000 is already the Integer -2147483648, so it passes unchanged.
    ''' </summary>
    Declare Function PXI8757_WriteRegisterUInt32 Lib "PXI8757" ( _
         ByVal hDevice As Integer, _
         ByVal LinearAddr As Integer, _
         ByVal OffsetBytes As Integer, _
         ByVal Value As Integer) As Boolean

    Declare Function PXI8757_ReadRegisterByte Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal LinearAddr As Integer, _
        ByVal OffsetBytes As Integer) As Byte

    ''' <summary>
    ''' This returns a signed Short, so 65535 arrives as -1. CInt(result) And &amp;HFFFF turns -1
    ''' back into 65535.
    ''' </summary>
    Declare Function PXI8757_ReadRegisterWord Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal LinearAddr As Integer, _
        ByVal OffsetBytes As Integer) As Short

    ''' <summary>
    ''' The 32-bit value comes back as a signed Integer. CLng(result) And &amp;HFFFFFFFFL gives the
    ''' unsigned reading, for example -1 becomes 4294967295.
    ''' </summary>
    Declare Function PXI8757_ReadRegisterUInt32 Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal LinearAddr As Integer, _
        ByVal OffsetBytes As Integer) As Integer

#End Region

#Region "I/O Port Reading/Writing"

    ''' <summary>
    ''' nPort is a Short, so port numbers above 32767 must be passed in two's-complement form: port
    ''' 49152 becomes CShort(49152 - 65536) = -16384, which carries the same 16 bits.
    ''' </summary>
    Declare Function PXI8757_WritePortByte Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal nPort As Short, _
        ByVal Value As Byte) As Boolean

    Declare Function PXI8757_WritePortWord Lib "PXI8757" ( _
      ByVal hDevice As Integer, _
      ByVal nPort As Short, _
      ByVal Value As Short) As Boolean

    Declare Function PXI8757_WritePortUInt32 Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal nPort As Short, _
        ByVal Value As Integer) As Boolean

    Declare Function PXI8757_ReadPortByte Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal nPort As Short) As Byte

    ''' <summary>
    ''' This has the same sign handling as PXI8757_ReadRegisterWord: values above 32767 come back
    ''' negative.
    ''' </summary>
    Declare Function PXI8757_ReadPortWord Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal nPort As Short) As Short

    Declare Function PXI8757_ReadPortUInt32 Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal nPort As Short) As Integer

#End Region

#Region "File Management"

    ''' <summary>
    ''' This returns the Integer handle that the other file functions take as hFileObject.
    ''' strFileName is a ByVal String in a Declare with no charset keyword, so it is marshaled as
    ''' ANSI.
    ''' </summary>
    Declare Function PXI8757_CreateFileObject Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal strFileName As String, _
        ByVal Mode As Short) As Integer

    ''' <summary>
    ''' With buf(0) of a Short array as pDataBuffer, the size still counts bytes at 2 per element,
    ''' so writing 1024 elements needs nWriteSizeBytes = 2048.
    ''' </summary>
    Declare Function PXI8757_WriteFile Lib "PXI8757" ( _
        ByVal hFileObject As Integer, _
        ByRef pDataBuffer As Short, _
        ByVal nWriteSizeBytes As Integer) As Boolean

    ''' <summary>
    ''' nOffsetBytes and nReadSizeBytes both count bytes, so element k of a Short file starts at
    ''' byte 2 × k; element 500 starts at 1000.
    ''' </summary>
    Declare Function PXI8757_ReadFile Lib "PXI8757" ( _
        ByVal hFileObject As Integer, _
        ByRef pDataBuffer As Short, _
        ByVal nOffsetBytes As Integer, _
        ByVal nReadSizeBytes As Integer) As Boolean

    Declare Function PXI8757_SetFileOffset Lib "PXI8757" ( _
        ByVal hFileObject As Integer, _
        ByVal nOffsetBytes As Integer) As Boolean

    Declare Function PXI8757_GetFileLength Lib "PXI8757" ( _
        ByVal hFileObject As Integer) As Integer

    Declare Function PXI8757_ReleaseFile Lib "PXI8757" ( _
        ByVal hFileObject As Integer) As Boolean

    Declare Function PXI8757_GetDiskFreeBytes Lib "PXI8757" ( _
        ByVal strDiskName As String) As Integer

#End Region

#Region "Synchronization and Delay"

    ''' <summary>
    ''' This takes no arguments and returns an Integer with the same type as the hEvent and
    ''' hDmaEvent parameters of the Int and Dma Init calls. PXI8757_ReleaseSystemEvent takes that
    ''' handle back.
    ''' </summary>
    Declare Function PXI8757_CreateSystemEvent Lib "PXI8757" ( _
    ) As Integer

    Declare Function PXI8757_ReleaseSystemEvent Lib "PXI8757" ( _
        ByVal hEvent As Integer) As Boolean

    Declare Function PXI8757_CreateVBThread Lib "PXI8757" ( _
      ByRef hThread As Integer, _
      ByVal StartThread As Integer) As Boolean

    Declare Function PXI8757_TerminateVBThread Lib "PXI8757" ( _
        ByVal hThreadHandle As Integer) As Boolean

    ''' <summary>
    ''' nTimeUs is an Integer, so one call covers at most 2147483647, a little under 36 minutes.
    ''' </summary>
    Declare Function PXI8757_DelayTimeUs Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal nTimeUs As Integer) As Boolean

#End Region

#Region "Console Operation"

    Declare Function PXI8757_kbhit Lib "PXI8757" ( _
    ) As Boolean

    Declare Function PXI8757_getch Lib "PXI8757" ( _
     ) As Integer

#End Region

#Region "Parameters Confige from File"

    ''' <summary>
    ''' nValue is a Short, and PXI8757_LoadParaInt returns a Short, so only -32768 to 32767
    ''' round-trip. Under Option Strict an Integer needs CShort, which throws OverflowException for
    ''' a value such as 40000.
    ''' </summary>
    Declare Function PXI8757_SaveParaInt Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal strParaName As String, _
        ByVal nValue As Short) As Boolean

    Declare Function PXI8757_LoadParaInt Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal strParaName As String, _
        ByVal nDefaultVal As Short) As Short

    Declare Function PXI8757_SaveParaString Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal strParaName As String, _
        ByVal strParaVal As String) As Boolean

    Declare Function PXI8757_LoadParaString Lib "PXI8757" ( _
        ByVal hDevice As Integer, _
        ByVal strParaName As String, _
        ByVal strParaVal As String, _
        ByVal strDefaultVal As String) As Boolean

#End Region

#Region "Error Handle"

    ''' <summary>
    ''' Like PXI8757_ReadDeviceIntAD and PXI8757_GetDeviceCount, this returns a Short, so test its
    ''' result numerically.
    ''' </summary>
    Declare Function PXI8757_GetLastErrorEx Lib "PXI8757" ( _
      ByVal strFuncName As String, _
      ByVal strErrorMsg As String) As Short

#End Region

#End Region

End Module
End Namespace
