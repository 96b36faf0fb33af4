' Declares the entry points of the native PCI2007 library, together with the parameter structure
' and numeric codes they take. The functions fall into device handles, DA streaming setup and data
' transfer, register and port access, file objects, and events and delays. Most calls take the
' IntPtr handle returned by PCI2007_CreateDevice; the file calls take the handle from
' PCI2007_CreateFileObject instead. Sys.Main drives them in the order CreateDevice, ResetDeviceDA,
' InitDeviceProDA, SetOutputRangeDA, WriteDeviceProDA, StartDeviceProDA, status polling,
' ReleaseDeviceProDA and ReleaseDevice, and treats a zero return as failure.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.InteropServices

Namespace Sys
Module PCI2007
	''' <summary>
	''' DeviceID is optional and defaults to 0. Sys.Main compares the returned handle with -1 to
	''' detect failure.
	''' </summary>
	Declare Function PCI2007_CreateDevice Lib "PCI2007" (Optional ByVal DeviceID As Integer = 0) As IntPtr
	Declare Function PCI2007_GetDeviceCount Lib "PCI2007" (ByVal hDevice As IntPtr) As Integer
	Declare Function PCI2007_ListDeviceDlg Lib "PCI2007" (ByVal hDevice As IntPtr) As Integer
	Declare Function PCI2007_ListDeviceDlgEx Lib "PCI2007" (ByVal hDevice As IntPtr) As Integer
	Declare Function PCI2007_ReleaseDevice Lib "PCI2007" (ByVal hDevice As IntPtr) As Integer
	''' <summary>
	''' Passed ByRef, so the native side receives the structure's address. VB structures lay out
	''' their fields sequentially by default, so the field order of PCI2007_PARA_DA must not change.
	''' </summary>
	Declare Function PCI2007_ResetDeviceDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByRef pDAPara As PCI2007_PARA_DA) As Integer
	Declare Function PCI2007_SetDeviceFreqDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal Frequency As UInteger, ByVal nTimerChannel As Integer) As Integer
	''' <summary>
	''' Takes one of the PXI2007_OUTPUT_* range codes, passed ByRef as a UInteger.
	''' </summary>
	Declare Function PXI2007_SetOutputRangeDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByRef OutputRange As UInteger) As Integer
	Declare Function PCI2007_ClearFIFODA Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Integer
	Declare Function PCI2007_InitDeviceProDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal ClockSource As Integer, ByVal nDAChannel As Integer) As Integer
	Declare Function PCI2007_StartDeviceProDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Integer
	Declare Function PCI2007_StopDeviceProDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Integer
	''' <summary>
	''' Reports three flags through ByRef Integers. Sys.Main passes element 0 of four-element arrays
	''' and later reads bHalf at the chosen channel index.
	''' </summary>
	Declare Function PCI2007_GetDeviceStatusProDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByRef bNotEmpty As Integer, ByRef bHalf As Integer, ByRef bOverflow As Integer) As Integer
	''' <summary>
	''' nWriteSizeWords counts Integer elements, not bytes. Sys.Main passes the first element of its
	''' sample array as pDABuffer, with 16384 for the first fill and 8192 for each refill.
	''' </summary>
	Declare Function PCI2007_WriteDeviceProDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByRef pDABuffer As Integer, ByVal nWriteSizeWords As UInteger, ByVal nDAChannel As Integer) As Integer
	Declare Function PCI2007_ReleaseDeviceProDA Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nDAChannel As Integer) As Integer
	''' <summary>
	''' The LinearAddr filled here has the same type as the LinearAddr taken by the ReadRegister and
	''' WriteRegister calls below, which add OffsetBytes to it as a byte offset.
	''' </summary>
	Declare Function PCI2007_GetDeviceAddr Lib "PCI2007" (ByVal hDevice As IntPtr, ByRef LinearAddr As UInteger, ByRef PhysAddr As UInteger, ByVal RegisterID As Integer) As Integer
	Declare Function PCI2007_WriteRegisterByte Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger, ByVal Value As Byte) As Integer
	Declare Function PCI2007_WriteRegisterWord Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger, ByVal Value As UShort) As Integer
	Declare Function PCI2007_WriteRegisterULong Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger, ByVal Value As UInteger) As Integer
	Declare Function PCI2007_ReadRegisterByte Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger) As Byte
	Declare Function PCI2007_ReadRegisterWord Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger) As UShort
	Declare Function PCI2007_ReadRegisterULong Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal LinearAddr As UInteger, ByVal OffsetBytes As UInteger) As UInteger
	''' <summary>
	''' Port calls address I/O by port number alone, with no linear base address.
	''' </summary>
	Declare Function PCI2007_WritePortByte Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nPort As UInteger, ByVal Value As Byte) As Integer
	Declare Function PCI2007_WritePortWord Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nPort As UInteger, ByVal Value As UShort) As Integer
	Declare Function PCI2007_WritePortULong Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nPort As UInteger, ByVal Value As UInteger) As Integer
	Declare Function PCI2007_ReadPortByte Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nPort As UInteger) As Byte
	Declare Function PCI2007_ReadPortWord Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nPort As UInteger) As UShort
	Declare Function PCI2007_ReadPortULong Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nPort As UInteger) As UInteger
	Declare Function PCI2007_CreateFileObject Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal strFileName As String, ByVal Mode As Integer) As IntPtr
	''' <summary>
	''' Unlike WriteDeviceProDA, sizes here are in bytes and the buffer is a ByRef Short, so n
	''' samples need a count of 2*n bytes.
	''' </summary>
	Declare Function PCI2007_WriteFile Lib "PCI2007" (ByVal hFileObject As IntPtr, ByRef pDataBuffer As Short, ByVal nWriteSizeBytes As Integer) As Integer
	Declare Function PCI2007_ReadFile Lib "PCI2007" (ByVal hFileObject As IntPtr, ByRef pDataBuffer As Short, ByVal OffsetBytes As Integer, ByVal nReadSizeBytes As Integer) As Integer
	Declare Function PCI2007_SetFileOffset Lib "PCI2007" (ByVal hFileObject As IntPtr, ByVal nOffsetBytes As Integer) As Integer
	Declare Function PCI2007_GetFileLength Lib "PCI2007" (ByVal hFileObject As IntPtr) As UInteger
	Declare Function PCI2007_ReleaseFile Lib "PCI2007" (ByVal hFileObject As IntPtr) As Integer
	''' <summary>
	''' A Declare without Ansi or Unicode marshals its String arguments as ANSI; this also holds for
	''' strFileName above.
	''' </summary>
	Declare Function PCI2007_GetDiskFreeBytes Lib "PCI2007" (ByVal strDiskName As String) As UInteger
	Declare Function PCI2007_CreateSystemEvent Lib "PCI2007" () As IntPtr
	Declare Function PCI2007_ReleaseSystemEvent Lib "PCI2007" (ByVal hEvent As IntPtr) As Integer
	Declare Function PCI2007_DelayTime Lib "PCI2007" (ByVal hDevice As IntPtr, ByVal nTime As Integer) As Integer
	''' <summary>
	''' Nine 32-bit Integer fields passed by address to ResetDeviceDA. Sys.Main assigns True to the
	''' flag fields, which converts to -1 under Option Strict Off.
	''' </summary>
	Public Structure PCI2007_PARA_DA
		Dim bEnableTimer0 As Integer
		Dim Frequency0 As Integer
		Dim bEnableTimer1 As Integer
		Dim Frequency1 As Integer
		Dim TriggerSource As Integer
		Dim OutTriggerEdge As Integer
		Dim bClockOutput As Integer
		Dim bImmediateClkOut As Integer
		Dim ClockOutputNum As Integer
	End Structure
	''' <summary>
	''' The code groups reuse the same small values; for example, 0 is both PCI2007_IN_TRIGGER and
	''' PCI2007_FALLING_EDGE. Each constant therefore has meaning only in its matching parameter or
	''' field.
	''' </summary>
	Public Const PCI2007_IN_TRIGGER As Integer = 0
	Public Const PCI2007_OUT_TRIGGER As Integer = 1
	Public Const PCI2007_RISING_EDGE As Integer = 1
	Public Const PCI2007_FALLING_EDGE As Integer = 0
	Public Const PCI2007_ENABLE_CLOCK_OUT As Integer = 1
	Public Const PCI2007_DISABLE_CLOCK_OUT As Integer = 0
	''' <summary>
	''' Clock source codes for InitDeviceProDA. Sys.Main passes 0, which equals PCI2007_IN_CLOCK0.
	''' </summary>
	Public Const PCI2007_IN_CLOCK0 As Integer = 0
	Public Const PCI2007_IN_CLOCK1 As Integer = 1
	Public Const PCI2007_OUT_CLOCK As Integer = 2
	''' <summary>
	''' 65535 lies outside the channel indices 0 to 3 that Sys.Main accepts, so it cannot collide
	''' with a single channel number.
	''' </summary>
	Public Const PCI2007_ALL_CHANNEL As Integer = 65535
	''' <summary>
	''' Output range codes for SetOutputRangeDA. SelectOutputRange offers them in the same order: 0
	''' is 0 to +5 V, 1 is 0 to +10 V, 2 is ±5 V and 3 is ±10 V.
	''' </summary>
	Public Const PXI2007_OUTPUT_0_P5000 As Integer = 0
	Public Const PXI2007_OUTPUT_0_P10000 As Integer = 1
	Public Const PXI2007_OUTPUT_N5000_P5000 As Integer = 2
	Public Const PXI2007_OUTPUT_N10000_P10000 As Integer = 3
	''' <summary>
	''' File open modes for the Mode parameter of PCI2007_CreateFileObject.
	''' </summary>
	Public Const PCI2007_modeRead As Integer = 0
	Public Const PCI2007_modeWrite As Integer = 1
	Public Const PCI2007_modeReadWrite As Integer = 2
	Public Const PCI2007_modeCreate As Integer = 4096
End Module
End Namespace
