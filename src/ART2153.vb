' Declares the entry points of the native ART2153 library for Visual Basic callers, along with the
' structures and integer codes passed to them. ART2153_PARA_AD carries acquisition settings by
' reference into the init and parameter functions, and ART2153_STATUS_AD receives status flags.
' The constants below supply the codes stored in those fields. Device functions are typed to take
' the IntPtr handle that ART2153_CreateDevice returns, and file functions take the one from
' ART2153_CreateFileObject.
Namespace Sys
Module ART2153
   ' Define Struct for ART2153
   Public Structure ART2153_PARA_AD
      ''' <summary>
      ''' Every field is an Int32 and VB structures use sequential layout, so the native side sees
      ''' them as consecutive 4-byte slots in declaration order; reordering, adding or retyping a
      ''' field shifts every later slot. The field names suggest which constant group belongs in
      ''' each field.
      ''' </summary>
      Public ADMode As Int32
      Public FirstChannel As Int32
      Public LastChannel As Int32
      Public Frequency As Int32
      Public GroupInterval As Int32
      Public LoopsOfGroup As Int32
      Public Gains As Int32
      Public InputRange As Int32
      Public TriggerMode As Int32
      Public TriggerSource As Int32
      Public TriggerType As Int32
      Public TriggerDir As Int32
      Public TrigWindow As Int32
      Public TrigLevelVolt As Int32
      Public ClockSource As Int32
      Public bClockOutput As Int32
      Public GroundingMode As Int32
   End Structure

   ''' <summary>
   ''' The three flags are Int32 rather than Boolean so that each occupies a 4-byte slot in the
   ''' structure ART2153_GetDevStatusAD fills through its ByRef argument.
   ''' </summary>
   Public Structure ART2153_STATUS_AD
      Public bNotEmpty As Int32
      Public bHalf As Int32
      Public bOverFull As Int32
   End Structure

   ''' <summary>
   ''' The base address is passed as a 16-bit UShort, and the returned IntPtr is the handle value
   ''' the other device functions accept as hDevice.
   ''' </summary>
   Public Declare Function ART2153_CreateDevice Lib "ART2153" (ByVal wBaseAddress As UShort) As IntPtr
   Public Declare Function ART2153_GetDeviceCurrentBaseAddr Lib "ART2153" (ByVal hDevice As IntPtr) As Int32
   Public Declare Function ART2153_ReleaseDevice Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   ''' <summary>
   ''' ByRef passes the address of the caller's structure, so the native code reads the settings
   ''' from it and could also write back into it.
   ''' </summary>
   Public Declare Function ART2153_InitDeviceProAD Lib "ART2153" (ByVal hDevice As IntPtr, ByRef pADPara As ART2153_PARA_AD) As Boolean
   Public Declare Function ART2153_SetDevFrequencyAD Lib "ART2153" (ByVal hDevice As IntPtr, ByVal Frequency As Int32) As Boolean
   Public Declare Function ART2153_StartDeviceAD Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   Public Declare Function ART2153_StopDeviceAD Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   Public Declare Function ART2153_GetDevStatusAD Lib "ART2153" (ByVal hDevice As IntPtr, ByRef pADStatus As ART2153_STATUS_AD) As Boolean
   ''' <summary>
   ''' A UShort array passed ByVal is marshaled as a pointer to its first element, so nReadSizeWords
   ''' counts 16-bit samples, not bytes. It should not exceed the array's length. nRetSizeWords
   ''' comes back through ByRef.
   ''' </summary>
   Public Declare Function ART2153_ReadDeviceProAD_Npt Lib "ART2153" (ByVal hDevice As IntPtr, ByVal pADBuffer() As UShort, ByVal nReadSizeWords As Int32, ByRef nRetSizeWords As Int32) As Boolean
   Public Declare Function ART2153_ReadDeviceProAD_Half Lib "ART2153" (ByVal hDevice As IntPtr, ByVal pADBuffer() As UShort, ByVal nReadSizeWords As Int32, ByRef nRetSizeWords As Int32) As Boolean
   Public Declare Function ART2153_StopDeviceProAD Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   Public Declare Function ART2153_ReleaseDeviceProAD Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   ''' <summary>
   ''' hEvent has the IntPtr type returned by ART2153_CreateSystemEvent, and nFifoHalfLength is
   ''' unsigned.
   ''' </summary>
   Public Declare Function ART2153_InitDeviceIntAD Lib "ART2153" (ByVal hDevice As IntPtr, ByVal hEvent As IntPtr, ByVal nFifoHalfLength As UInt32, ByRef pPara As ART2153_PARA_AD, ByVal IRQNumber As Int32) As Boolean
   Public Declare Function ART2153_StartDeviceIntAD Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   ''' <summary>
   ''' Unlike the neighbouring read functions, this one returns a UInt32 instead of a Boolean, so
   ''' callers cannot test its result the same way.
   ''' </summary>
   Public Declare Function ART2153_ReadDeviceIntAD Lib "ART2153" (ByVal hDevice As IntPtr, ByVal pADBuffer() As UShort, ByVal nReadSizeWords As Int32, ByRef nRetSizeWords As Int32) As UInt32
   Public Declare Function ART2153_StopDeviceIntAD Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   Public Declare Function ART2153_ReleaseDeviceIntAD Lib "ART2153" (ByVal hDevice As IntPtr) As Boolean
   ''' <summary>
   ''' These three share one signature and exchange the whole parameter structure by reference.
   ''' </summary>
   Public Declare Function ART2153_SaveParaAD Lib "ART2153" (ByVal hDevice As IntPtr, ByRef pADPara As ART2153_PARA_AD) As Boolean
   Public Declare Function ART2153_LoadParaAD Lib "ART2153" (ByVal hDevice As IntPtr, ByRef pADPara As ART2153_PARA_AD) As Boolean
   Public Declare Function ART2153_ResetParaAD Lib "ART2153" (ByVal hDevice As IntPtr, ByRef pADPara As ART2153_PARA_AD) As Boolean
   ''' <summary>
   ''' pBaseAddr is ByRef, so the 16-bit address is written back into the caller's variable.
   ''' </summary>
   Public Declare Function ART2153_LoadBaseAddr Lib "ART2153" (ByVal hTDevice As IntPtr, ByRef pBaseAddr As UShort) As Boolean
   Public Declare Function ART2153_SaveBaseAddr Lib "ART2153" (ByVal hTDevice As IntPtr, ByVal wBaseAddr As UShort) As Boolean
   ''' <summary>
   ''' Port number and value widths are fixed per function: Byte, UShort and UInt32 for the 8-, 16-
   ''' and 32-bit variants below.
   ''' </summary>
   Public Declare Function ART2153_WritePortByte Lib "ART2153" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal Value As Byte) As Boolean
   Public Declare Function ART2153_WritePortWord Lib "ART2153" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal Value As UShort) As Boolean
   Public Declare Function ART2153_WritePortULong Lib "ART2153" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal Value As UInt32) As Boolean
   Public Declare Function ART2153_ReadPortByte Lib "ART2153" (ByVal hDevice As IntPtr, ByVal nPort As UInt32) As Byte
   Public Declare Function ART2153_ReadPortWord Lib "ART2153" (ByVal hDevice As IntPtr, ByVal nPort As UInt32) As UShort
   Public Declare Function ART2153_ReadPortULong Lib "ART2153" (ByVal hDevice As IntPtr, ByVal nPort As UInt32) As UInt32
   ''' <summary>
   ''' A Declare without Ansi or Unicode marshals the String as ANSI text.
   ''' </summary>
   Public Declare Function ART2153_CreateFileObject Lib "ART2153" (ByVal hDevice As IntPtr, ByVal NewFileName As String, ByVal Mode As Int32) As IntPtr
   ''' <summary>
   ''' Passing the first element of a UShort array ByRef hands the native side that element's
   ''' address. The size is in bytes, so 512 samples are 1024 bytes.
   ''' </summary>
   Public Declare Function ART2153_WriteFile Lib "ART2153" (ByVal hFileObject As IntPtr, ByRef pDataBuffer As UShort, ByVal nWriteSizeBytes As UInt32) As Boolean
   ''' <summary>
   ''' The offset and the read size are both in bytes, as in ART2153_WriteFile, not in 16-bit words.
   ''' </summary>
   Public Declare Function ART2153_ReadFile Lib "ART2153" (ByVal hFileObject As IntPtr, ByRef pDataBuffer As UShort, ByVal OffsetBytes As UInt32, ByVal nReadSizeBytes As UInt32) As Boolean
   Public Declare Function ART2153_GetFileLength Lib "ART2153" (ByVal hFileObject As IntPtr) As UInt32
   Public Declare Function ART2153_SetFileOffset Lib "ART2153" (ByVal hFileObject As IntPtr, ByVal nOffsetBytes As UInt32) As Boolean
   Public Declare Function ART2153_ReleaseFile Lib "ART2153" (ByVal hFileObject As IntPtr) As Boolean
   ''' <summary>
   ''' The 64-bit ULong return allows free-space counts above 4 GiB.
   ''' </summary>
   Public Declare Function ART2153_GetDiskFreeBytes Lib "ART2153" (ByVal DiskName As String) As ULong
   Public Declare Function ART2153_CreateSystemEvent Lib "ART2153" () As IntPtr
   Public Declare Function ART2153_ReleaseSystemEvent Lib "ART2153" (ByVal hEvent As IntPtr) As Boolean
   ''' <summary>
   ''' The new thread handle comes back through the ByRef hThread, and RoutineAddr is passed as a
   ''' raw pointer.
   ''' </summary>
   Public Declare Function ART2153_CreateVBThread Lib "ART2153" (ByRef hThread As IntPtr, ByVal RoutineAddr As IntPtr) As Boolean
   Public Declare Function ART2153_TerminateVBThread Lib "ART2153" (ByVal hThread As IntPtr) As Boolean
   Public Declare Function ART2153_DelayTimeUs Lib "ART2153" (ByVal hDevice As IntPtr, ByVal nTimeUs As Int32) As Boolean

#Region "¡À³£Êý"
   ' AD´«Êä·½Ê½
   Public Const ART2153_ADMODE_SEQUENCE As Int32 = 0
   ''' <summary>
   ''' These codes go into ART2153_PARA_AD.ADMode.
   ''' </summary>
   Public Const ART2153_ADMODE_GROUP As Int32 = 1
   ' AD ÊäÈëÐÅºÅ·¶Î§
   Public Const ART2153_INPUT_N10000_P10000mV As Int32 = 0
   Public Const ART2153_INPUT_N5000_P5000mV As Int32 = 1
   Public Const ART2153_INPUT_N2500_P2500mV As Int32 = 2
   Public Const ART2153_INPUT_0_P10000mV As Int32 = 3
   Public Const ART2153_INPUT_0_P5000mV As Int32 = 4
   Public Const ART2153_INPUT_0_P2500mV As Int32 = 5
   ' ¹«¹²¿É±à³Ì·Å´ó±ÈÀý
   Public Const ART2153_GAINS_1MULT As Int32 = 0             '×1
   ''' <summary>
   ''' Gain codes are powers of two: code n selects a gain of 2^n, so code 3 is ×8.
   ''' </summary>
   Public Const ART2153_GAINS_2MULT As Int32 = 1             '×2
   Public Const ART2153_GAINS_4MULT As Int32 = 2             '×4
   Public Const ART2153_GAINS_8MULT As Int32 = 3             '×8
   ' ´¥·¢Äæ³Ì¿ØÖÆ - TriggerMode
   Public Const ART2153_TRIGMODE_SOFT As Int32 = 0
   Public Const ART2153_TRIGMODE_POST As Int32 = 1
   ' ´¥·¢Äæ³Ì¿ØÖÆ - TriggerSource
   Public Const ART2153_TRIGSRC_ATR As Int32 = 0
   Public Const ART2153_TRIGSRC_DTR As Int32 = 1
   ' ´¥·¢Äæ³Ì¿ØÖÆ - TriggerType
   Public Const ART2153_TRIGTYPE_EDGE As Int32 = 0
   Public Const ART2153_TRIGTYPE_PULSE As Int32 = 1
   ' ´¥·¢Äæ³Ì¿ØÖÆ - TriggerDir
   Public Const ART2153_TRIGDIR_NEGATIVE As Int32 = 0
   Public Const ART2153_TRIGDIR_POSITIVE As Int32 = 1
   ''' <summary>
   ''' The direction codes 0, 1 and 2 are consecutive values, not bit flags.
   ''' </summary>
   Public Const ART2153_TRIGDIR_POSIT_NEGAT As Int32 = 2
   ' ²ÉÑùÕóÁÐÊ±ÖÓÀ´Ô´
   Public Const ART2153_CLOCKSRC_IN As Int32 = 0
   Public Const ART2153_CLOCKSRC_OUT As Int32 = 1
   ' ½ÓµØ·½Ê½
   Public Const ART2153_GNDMODE_SE As Int32 = 0
   ''' <summary>
   ''' These codes go into ART2153_PARA_AD.GroundingMode.
   ''' </summary>
   Public Const ART2153_GNDMODE_DI As Int32 = 1

   ' ¶ÁÐ´·½Ê½
   Public Const ART2153_modeRead As Int32 = 0
   Public Const ART2153_modeWrite As Int32 = 1
   Public Const ART2153_modeReadWrite As Int32 = 2
   ''' <summary>
   ''' 4096 is a bit that does not overlap the values 0 to 2, so Or-ing it with ART2153_modeWrite
   ''' gives 4097.
   ''' </summary>
   Public Const ART2153_modeCreate As Int32 = 4096

   ' ÎÄ¼þÀàÐÍ
   Public Const ART2153_typeText As Int32 = 16384
#End Region

End Module
End Namespace
