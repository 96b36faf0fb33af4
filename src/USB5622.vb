Option Strict Off
Option Explicit On
Namespace Sys
''' <summary>
''' Declarations shared with the native USB5622 library. Every Structure here is passed ByRef to a
''' Declare, so its fields are laid out in declared order with default packing. Field order, field
''' types and the reserved slots together set the byte offsets the library reads and writes.
''' Reordering, retyping, adding or dropping a field shifts every offset after it, and the compiler
''' cannot catch that. With Option Strict Off, assigning a Double to an Integer field compiles and
''' rounds silently.
''' </summary>
Module USB5622
	
	
    ''' <summary>
    ''' One analog-input channel entry, 24 bytes (six 4-byte Integers). It is embedded sixteen times
    ''' inline in USB5622_AI_PARAM, so its size multiplies into every later offset there.
    ''' </summary>
    Structure USB5622_AI_CH_PARAM
		Dim nChannel As Integer
		''' <summary>
		''' Takes a USB5622_AI_SAMPGAIN_* code, not the multiplier itself. Code 3 selects
		''' USB5622_AI_SAMPGAIN_8MULT, and code 8 matches no constant.
		''' </summary>
		Dim nSampleGain As Integer
		''' <summary>
		''' Takes one of the USB5622_AI_REFGND_* codes 0 to 2.
		''' </summary>
		Dim nRefGround As Integer
		''' <summary>
		''' The three reserved Integers keep this entry at 24 bytes. Dropping one would move
		''' CHParam1 through CHParam15 and every field after them in USB5622_AI_PARAM.
		''' </summary>
		Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
    End Structure
	
    ''' <summary>
    ''' 56 bytes, fourteen Integers. USB5622_AO_MAIN_INFO has the same layout but is a distinct
    ''' type, and each GetMainInfo declaration accepts only its own.
    ''' </summary>
    Structure USB5622_AI_MAIN_INFO
		Dim nChannelCount As Integer
		Dim nSampRangeCount As Integer
		Dim nSampGainCount As Integer
        Dim nCouplingCount As Integer
        Dim nImpedanceCount As Integer
        Dim nDepthOfMemory As Integer
        Dim nSampResolution As Integer
        Dim nSampCodeCount As Integer
        Dim nTrigLvlResolution As Integer
        Dim nTrigLvlCodeCount As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
    End Structure
	
    ''' <summary>
    ''' Full analog-input task record, 488 bytes. A freshly Dim'd instance is all zeros. That means
    ''' nSampleMode 0 (USB5622_AI_SAMPMODE_ONE_DEMAND), nSampleRange 0
    ''' (USB5622_AI_SAMPRANGE_N10_P10V), nSampChanCount 0 and fSampleRate 0. It is passed ByRef to
    ''' InitTask, VerifyParam, LoadParam, SaveParam and ResetParam, so the library may overwrite any
    ''' field. Read values back after each call.
    ''' </summary>
    Structure USB5622_AI_PARAM
		''' <summary>
		''' Counts in this record are per channel, and arrays hold every channel's samples. Example:
		''' 4 channels at nSampsPerChan 1000 give 4000 values, and the array handed to ReadAnalog or
		''' ReadBinary must hold at least that many.
		''' </summary>
		Dim nSampChanCount As Integer
		''' <summary>
		''' Sixteen separate fields rather than an array. A VB array field is a reference and would
		''' not be laid out inline, while these give 16 × 24 = 384 bytes in place. That is sixteen
		''' slots, fewer than USB5622_AI_MAX_CHANNELS.
		''' </summary>
		Dim CHParam0 As USB5622_AI_CH_PARAM
		Dim CHParam1 As USB5622_AI_CH_PARAM
		Dim CHParam2 As USB5622_AI_CH_PARAM
		Dim CHParam3 As USB5622_AI_CH_PARAM
		Dim CHParam4 As USB5622_AI_CH_PARAM
		Dim CHParam5 As USB5622_AI_CH_PARAM
		Dim CHParam6 As USB5622_AI_CH_PARAM
		Dim CHParam7 As USB5622_AI_CH_PARAM
		Dim CHParam8 As USB5622_AI_CH_PARAM
		Dim CHParam9 As USB5622_AI_CH_PARAM
		Dim CHParam10 As USB5622_AI_CH_PARAM
		Dim CHParam11 As USB5622_AI_CH_PARAM
		Dim CHParam12 As USB5622_AI_CH_PARAM
		Dim CHParam13 As USB5622_AI_CH_PARAM
		Dim CHParam14 As USB5622_AI_CH_PARAM
		Dim CHParam15 As USB5622_AI_CH_PARAM
        ''' <summary>
        ''' Takes USB5622_AI_CHAN_SCANMODE_CONTINUOUS (0) or USB5622_AI_CHAN_SCANMODE_GROUP (1).
        ''' </summary>
        Dim nChanScanMode As Integer
        Dim nGroupLoops As Integer
        Dim nGroupInterval As Integer
        ''' <summary>
        ''' Takes one of the USB5622_AI_SAMPSIGNAL_* codes 0 to 3.
        ''' </summary>
        Dim nSampleSignal As Integer
        ''' <summary>
        ''' Takes a USB5622_AI_SAMPRANGE_* code. The AI and AO range codes are numbered differently:
        ''' AI 0 is USB5622_AI_SAMPRANGE_N10_P10V, while AO 0 is USB5622_AO_SAMPRANGE_0_P5V.
        ''' </summary>
        Dim nSampleRange As Integer
        ''' <summary>
        ''' Takes USB5622_AI_SAMPMODE_* values 0, 2 or 3. No AI constant is declared for 1.
        ''' </summary>
        Dim nSampleMode As Integer
        Dim nSampsPerChan As Integer
        ''' <summary>
        ''' Sits at offset 416 (4 + 384 + 7 × 4), an 8-byte boundary, so no padding comes before it.
        ''' One extra or missing 4-byte field ahead of it would insert or remove padding as well as
        ''' shift it.
        ''' </summary>
        Dim fSampleRate As Double
        Dim nClockSource As Integer
        ''' <summary>
        ''' Flag fields prefixed with b are 4-byte Integers here. The same applies to bDTriggerEn
        ''' and bATriggerEn below.
        ''' </summary>
        Dim bClockOutput As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim bDTriggerEn As Integer
        ''' <summary>
        ''' Takes a USB5622_AI_TRIGDIR_* code 0 to 2. nATriggerDir uses the same codes.
        ''' </summary>
        Dim nDTriggerDir As Integer
        Dim bATriggerEn As Integer
        Dim nATriggerDir As Integer
        ''' <summary>
        ''' Single, 4 bytes, unlike the Double rate above. Changing it to Double adds 4 bytes plus
        ''' alignment padding and moves nTriggerSens and everything after it.
        ''' </summary>
        Dim fTriggerLevel As Single
        Dim nTriggerSens As Integer
        Dim nDelaySamps As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
        Dim nReserved5 As Integer
        Dim nReserved6 As Integer
    End Structure

    ''' <summary>
    ''' 40 bytes: three Doubles then four Integers. USB5622_AO_SAMP_RATE_INFO has the same layout
    ''' but is a separate type.
    ''' </summary>
    Structure USB5622_AI_SAMP_RATE_INFO
        Dim fMaxRate As Double
        Dim fMinRate As Double
        Dim fTimerBase As Double
        Dim nDivideMode As Integer
        Dim nRateType As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
    End Structure
	
    ''' <summary>
    ''' Analog-input status snapshot, 80 bytes, filled by USB5622_AI_GetStatus.
    ''' </summary>
    Structure USB5622_AI_STATUS
        Dim bTaskDone As Integer
        Dim bTriggered As Integer
        Dim nTaskState As Integer
        ''' <summary>
        ''' The Avail, MaxAvail and Buf counts are per channel. Multiply by the channel count for a
        ''' value total; 500 available on 4 channels means 2000 values.
        ''' </summary>
        Dim nAvailSampsPerChan As Integer
        Dim nMaxAvailSampsPerChan As Integer
        Dim nBufSampsPerChan As Integer
        ''' <summary>
        ''' A 64-bit field at offset 24 among 32-bit counters. The AO status record declares the
        ''' same slot as ULong, so these 8 bytes read as signed here and unsigned there. It must
        ''' stay 8 bytes or every counter after it shifts.
        ''' </summary>
        Dim nSampsPerChanAcquired As Long
        Dim nHardOverflowCnt As Integer
        Dim nSoftOverflowCnt As Integer
        Dim nInitTaskCnt As Integer
        Dim nReleaseTaskCnt As Integer
        Dim nStartTaskCnt As Integer
        Dim nStopTaskCnt As Integer
        Dim nTransRate As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
    End Structure
	
    ''' <summary>
    ''' Gain record, 48 bytes, filled by USB5622_AI_GetVoltGainInfo and passed to the AI Scale
    ''' functions together with a range record.
    ''' </summary>
    Structure USB5622_AI_VOLT_GAIN_INFO
		Dim nSampleGain As Integer
		''' <summary>
		''' Keeps fAmpFactor at offset 8, an 8-byte boundary directly after nSampleGain.
		''' </summary>
		Dim nReserved0 As Integer
        Dim fAmpFactor As Double
        ''' <summary>
        ''' strDesc0 to strDesc15 form one 16-byte inline buffer at offsets 16 to 31. A String or
        ''' Byte() field would be laid out as a reference instead and shift the reserved fields
        ''' after it. Rebuild the buffer by reading the fields in order 0 to 15.
        ''' </summary>
        Dim strDesc0 As Byte
        Dim strDesc1 As Byte
        Dim strDesc2 As Byte
        Dim strDesc3 As Byte
        Dim strDesc4 As Byte
        Dim strDesc5 As Byte
        Dim strDesc6 As Byte
        Dim strDesc7 As Byte
        Dim strDesc8 As Byte
        Dim strDesc9 As Byte
        Dim strDesc10 As Byte
        Dim strDesc11 As Byte
        Dim strDesc12 As Byte
        Dim strDesc13 As Byte
        Dim strDesc14 As Byte
        Dim strDesc15 As Byte
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
    End Structure
	
    ''' <summary>
    ''' AI range record, 112 bytes, filled by USB5622_AI_GetVoltRangeInfo for one range code. It is
    ''' passed by reference to ScaleBinToVolt and ScaleVoltToBin, so it should come from the same
    ''' range code the task samples with.
    ''' </summary>
    Structure USB5622_AI_VOLT_RANGE_INFO
        Dim nSampleRange As Integer
        ''' <summary>
        ''' Keeps fMaxVolt and the six Doubles after it on 8-byte boundaries, starting at offset 8.
        ''' </summary>
        Dim nReserved0 As Integer
        Dim fMaxVolt As Double
        Dim fMinVolt As Double
        Dim fAmplitude As Double
        Dim fHalfOfAmp As Double
        Dim fCodeWidth As Double
        Dim fOffsetVolt As Double
        Dim fOffsetCode As Double
        ''' <summary>
        ''' The 16 description bytes occupy offsets 64 to 79, after the seven Doubles. Read strDesc0
        ''' to strDesc15 in order to rebuild the buffer.
        ''' </summary>
        Dim strDesc0 As Byte
        Dim strDesc1 As Byte
        Dim strDesc2 As Byte
        Dim strDesc3 As Byte
        Dim strDesc4 As Byte
        Dim strDesc5 As Byte
        Dim strDesc6 As Byte
        Dim strDesc7 As Byte
        Dim strDesc8 As Byte
        Dim strDesc9 As Byte
        Dim strDesc10 As Byte
        Dim strDesc11 As Byte
        Dim strDesc12 As Byte
        Dim strDesc13 As Byte
        Dim strDesc14 As Byte
        Dim strDesc15 As Byte
        Dim nPolarity As Integer
        Dim nCodeCount As Integer
        ''' <summary>
        ''' Integer holds any UShort code from 0 to 65535 without turning negative, which matters
        ''' when comparing against the UShort arrays the Read and Scale calls use.
        ''' </summary>
        Dim nMaxCode As Integer
        Dim nMinCode As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
    End Structure
	
    ''' <summary>
    ''' One analog-output channel entry, 24 bytes. USB5622_AO_PARAM embeds exactly two, matching
    ''' USB5622_AO_MAX_CHANNELS.
    ''' </summary>
    Structure USB5622_AO_CH_PARAM
        Dim bChannelEn As Integer
        ''' <summary>
        ''' Takes a USB5622_AO_SAMPRANGE_* code, 0 to 5, or USB5622E_AO_SAMPRANGE_FROM_DEVICE (-1).
        ''' The numbering differs from the AI range codes.
        ''' </summary>
        Dim nSampleRange As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
    End Structure

    ''' <summary>
    ''' Same 56-byte layout as USB5622_AI_MAIN_INFO, kept as its own type for the AO declaration.
    ''' </summary>
    Structure USB5622_AO_MAIN_INFO
        Dim nChannelCount As Integer
        Dim nSampRangeCount As Integer
        Dim nSampGainCount As Integer
        Dim nCouplingCount As Integer
        Dim nImpedanceCount As Integer
        Dim nDepthOfMemory As Integer
        Dim nSampResolution As Integer
        Dim nSampCodeCount As Integer
        Dim nTrigLvlResolution As Integer
        Dim nTrigLvlCodeCount As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
    End Structure
	
    ''' <summary>
    ''' Analog-output task record, 128 bytes. Like the AI record, it is passed ByRef, and the
    ''' library may rewrite it during InitTask, VerifyParam, LoadParam, SaveParam and ResetParam.
    ''' </summary>
    Structure USB5622_AO_PARAM
		Dim CHParam0 As USB5622_AO_CH_PARAM
		Dim CHParam1 As USB5622_AO_CH_PARAM
		''' <summary>
		''' Takes USB5622_AO_SAMPMODE_* values 0 to 3. Unlike AI, 1 is defined here
		''' (USB5622_AO_SAMPMODE_ONE_HWTIMED).
		''' </summary>
		Dim nSampleMode As Integer
		Dim nSampsPerChan As Integer
        ''' <summary>
        ''' Offset 56 (2 × 24 + 2 × 4), already 8-byte aligned, so nothing pads before it.
        ''' </summary>
        Dim fSampleRate As Double
        Dim nClockSource As Integer
        Dim bClockOutput As Integer
        Dim bRegenModeEn As Integer
        Dim nReserved0 As Integer
        Dim bDTriggerEn As Integer
        Dim nDTriggerDir As Integer
        Dim bATriggerEn As Integer
        Dim nATriggerDir As Integer
        ''' <summary>
        ''' Single, 4 bytes. Widening it moves nTriggerSens and the reserved tail.
        ''' </summary>
        Dim fTriggerLevel As Single
        Dim nTriggerSens As Integer
        Dim nDelaySamps As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
        Dim nReserved5 As Integer
    End Structure
	
    ''' <summary>
    ''' 40 bytes, same layout as USB5622_AI_SAMP_RATE_INFO.
    ''' </summary>
    Structure USB5622_AO_SAMP_RATE_INFO
        Dim fMaxRate As Double
        Dim fMinRate As Double
        Dim fTimerBase As Double
        Dim nDivideMode As Integer
        Dim nRateType As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
    End Structure
	
    ''' <summary>
    ''' Analog-output status snapshot, 80 bytes, the same shape as the AI status record. Here the
    ''' two counters after the 64-bit field are underflow counts.
    ''' </summary>
    Structure USB5622_AO_STATUS
        Dim bTaskDone As Integer
        Dim bTriggered As Integer
        Dim nTaskState As Integer
        Dim nAvailSampsPerChan As Integer
        Dim nMaxAvailSampsPerChan As Integer
        Dim nBufSampsPerChan As Integer
        ''' <summary>
        ''' ULong here, Long in USB5622_AI_STATUS. Both are 8 bytes at offset 24, so the layout is
        ''' unchanged and only the sign interpretation differs.
        ''' </summary>
        Dim nSampsPerChanAcquired As ULong
        Dim nHardUnderflowCnt As Integer
        Dim nSoftUnderflowCnt As Integer
        Dim nInitTaskCnt As Integer
        Dim nReleaseTaskCnt As Integer
        Dim nStartTaskCnt As Integer
        Dim nStopTaskCnt As Integer
        Dim nTransRate As Integer
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
    End Structure
	
    ''' <summary>
    ''' Same 112-byte layout as USB5622_AI_VOLT_RANGE_INFO, but a separate type for the AO calls.
    ''' The AO Scale functions take only this range record, with no gain record.
    ''' </summary>
    Structure USB5622_AO_VOLT_RANGE_INFO
        Dim nSampleRange As Integer
        Dim nReserved0 As Integer
        Dim fMaxVolt As Double
        Dim fMinVolt As Double
        Dim fAmplitude As Double
        Dim fHalfOfAmp As Double
        Dim fCodeWidth As Double
        Dim fOffsetVolt As Double
        Dim fOffsetCode As Double
        Dim strDesc0 As Byte
        Dim strDesc1 As Byte
        Dim strDesc2 As Byte
        Dim strDesc3 As Byte
        Dim strDesc4 As Byte
        Dim strDesc5 As Byte
        Dim strDesc6 As Byte
        Dim strDesc7 As Byte
        Dim strDesc8 As Byte
        Dim strDesc9 As Byte
        Dim strDesc10 As Byte
        Dim strDesc11 As Byte
        Dim strDesc12 As Byte
        Dim strDesc13 As Byte
        Dim strDesc14 As Byte
        Dim strDesc15 As Byte
        Dim nPolarity As Integer
        Dim nCodeCount As Integer
        Dim nMaxCode As Integer
        Dim nMinCode As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
    End Structure
	
    ''' <summary>
    ''' Counter task record, 24 bytes, passed ByRef to USB5622_CTR_InitTask. nGateMode takes a
    ''' USB5622_CTR_GATEMODE_* code 0 to 5.
    ''' </summary>
    Structure USB5622_CTR_PARAM
		Dim nGateMode As Integer
		Dim nInitValue As Integer
		Dim nReserved0 As Integer
		Dim nReserved1 As Integer
		Dim nReserved2 As Integer
		Dim nReserved3 As Integer
	End Structure
	
	''' <summary>
	''' USB5622_AI_PARAM carries sixteen channel slots, CHParam0 to CHParam15, not 22.
	''' </summary>
	Public Const USB5622_AI_MAX_CHANNELS As Integer = 22
	''' <summary>
	''' Matches the two inline entries CHParam0 and CHParam1 in USB5622_AO_PARAM.
	''' </summary>
	Public Const USB5622_AO_MAX_CHANNELS As Integer = 2
	Public Const USB5622_DIO_MAX_PORTS As Integer = 2
	''' <summary>
	''' Eight lines per port, so a whole-port value spans bits 0 to 7, from 0 to 255 (2^8 − 1). A
	''' line array for one port needs eight elements.
	''' </summary>
	Public Const USB5622_DIO_PORT0_MAX_LINES As Integer = 8
	Public Const USB5622_DIO_PORT1_MAX_LINES As Integer = 8
	''' <summary>
	''' Port numbers are 0 and 1, below USB5622_DIO_MAX_PORTS (2).
	''' </summary>
	Public Const USB5622_DIO_PORT0 As Integer = 0
	Public Const USB5622_DIO_PORT1 As Integer = 1
	''' <summary>
	''' Gain code n selects a multiplier of 2^n: 0 gives 1, 1 gives 2, 2 gives 4 and 3 gives 8.
	''' </summary>
	Public Const USB5622_AI_SAMPGAIN_1MULT As Integer = 0
	Public Const USB5622_AI_SAMPGAIN_2MULT As Integer = 1
	Public Const USB5622_AI_SAMPGAIN_4MULT As Integer = 2
	Public Const USB5622_AI_SAMPGAIN_8MULT As Integer = 3
	Public Const USB5622_AI_REFGND_RSE As Integer = 0
	Public Const USB5622_AI_REFGND_NRSE As Integer = 1
    Public Const USB5622_AI_REFGND_DIFF As Integer = 2
    ''' <summary>
    ''' Values for USB5622_AI_PARAM.nChanScanMode.
    ''' </summary>
    Public Const USB5622_AI_CHAN_SCANMODE_CONTINUOUS As Integer = 0
    Public Const USB5622_AI_CHAN_SCANMODE_GROUP As Integer = 1
    ''' <summary>
    ''' Values for USB5622_AI_PARAM.nSampleSignal. Only code 0 carries the AI name in its suffix.
    ''' </summary>
    Public Const USB5622_AI_SAMPSIGNAL_AI As Integer = 0
    Public Const USB5622_AI_SAMPSIGNAL_0V As Integer = 1
    Public Const USB5622_AI_SAMPSIGNAL_2D5V As Integer = 2
    Public Const USB5622_AI_SAMPSIGNAL_5V As Integer = 3
	''' <summary>
	''' AI range codes run from 0 to 4. Each is an index passed to the library, not a voltage, and
	''' the same number means a different range on the AO side.
	''' </summary>
	Public Const USB5622_AI_SAMPRANGE_N10_P10V As Integer = 0
	Public Const USB5622_AI_SAMPRANGE_N5_P5V As Integer = 1
	Public Const USB5622_AI_SAMPRANGE_N2D5_P2D5V As Integer = 2
	Public Const USB5622_AI_SAMPRANGE_0_P10V As Integer = 3
	Public Const USB5622_AI_SAMPRANGE_0_P5V As Integer = 4
	''' <summary>
	''' AI sample modes skip 1, so code that steps through modes must not assume the values are
	''' contiguous.
	''' </summary>
	Public Const USB5622_AI_SAMPMODE_ONE_DEMAND As Integer = 0
	Public Const USB5622_AI_SAMPMODE_FINITE As Integer = 2
	Public Const USB5622_AI_SAMPMODE_CONTINUOUS As Integer = 3
	Public Const USB5622_AI_CLKSRC_LOCAL As Integer = 0
	Public Const USB5622_AI_CLKSRC_CLKIN As Integer = 1
	''' <summary>
	''' The AI and AO trigger direction codes share the same values 0 to 2.
	''' </summary>
	Public Const USB5622_AI_TRIGDIR_FALLING As Integer = 0
	Public Const USB5622_AI_TRIGDIR_RISING As Integer = 1
    Public Const USB5622_AI_TRIGDIR_CHANGE As Integer = 2
	Public Const USB5622_AI_POLAR_BIPOLAR As Integer = 0
	Public Const USB5622_AI_POLAR_UNIPOLAR As Integer = 1
	''' <summary>
	''' AO range codes run from 0 to 5, in a different order from the AI codes: AO 4 and AI 0 both
	''' carry N10_P10V in their names.
	''' </summary>
	Public Const USB5622_AO_SAMPRANGE_0_P5V As Integer = 0
	Public Const USB5622_AO_SAMPRANGE_0_P10V As Integer = 1
	Public Const USB5622_AO_SAMPRANGE_0_P10D8V As Integer = 2
	Public Const USB5622_AO_SAMPRANGE_N5_P5V As Integer = 3
	Public Const USB5622_AO_SAMPRANGE_N10_P10V As Integer = 4
	Public Const USB5622_AO_SAMPRANGE_N10D8_P10D8V As Integer = 5
	''' <summary>
	''' AO sample modes are contiguous from 0 to 3.
	''' </summary>
	Public Const USB5622_AO_SAMPMODE_ONE_DEMAND As Integer = 0
	Public Const USB5622_AO_SAMPMODE_ONE_HWTIMED As Integer = 1
    Public Const USB5622_AO_SAMPMODE_FINITE As Integer = 2
    Public Const USB5622_AO_SAMPMODE_CONTINUOUS As Integer = 3
	Public Const USB5622_AO_CLKSRC_LOCAL As Integer = 0
	Public Const USB5622_AO_CLKSRC_CLKIN As Integer = 1
	Public Const USB5622_AO_TRIGDIR_FALLING As Integer = 0
	Public Const USB5622_AO_TRIGDIR_RISING As Integer = 1
    Public Const USB5622_AO_TRIGDIR_CHANGE As Integer = 2
	Public Const USB5622_AO_POLAR_BIPOLAR As Integer = 0
	Public Const USB5622_AO_POLAR_UNIPOLAR As Integer = 1
    ''' <summary>
    ''' The only negative range code, outside the 0 to 5 span of the other AO range codes, and
    ''' spelled with the USB5622E prefix. Used as an array index, -1 throws, so any lookup keyed by
    ''' range code has to handle it separately.
    ''' </summary>
    Public Const USB5622E_AO_SAMPRANGE_FROM_DEVICE As Integer = -1
    ''' <summary>
    ''' Each gate-mode suffix digit equals its value, 0 to 5.
    ''' </summary>
    Public Const USB5622_CTR_GATEMODE_POSITIVE_0 As Integer = 0
    Public Const USB5622_CTR_GATEMODE_RISING_1 As Integer = 1
    Public Const USB5622_CTR_GATEMODE_POSITIVE_2 As Integer = 2
    Public Const USB5622_CTR_GATEMODE_POSITIVE_3 As Integer = 3
    Public Const USB5622_CTR_GATEMODE_POSITIVE_4 As Integer = 4
    Public Const USB5622_CTR_GATEMODE_RISING_5 As Integer = 5
    '*********************************************************
    'Module: 通用函数
    '说明：
    '************************************************************ *
    'Function: 创建设备句柄

    'Description: 创建设备句柄，同时布置硬件设备

    'Prototype:
    ' USB5622_Dev_Create(int nDeviceIdx, int bUsePhysIdx)

    'Input Parameters:
    ' nDeviceIdx: 逻辑索引或物理索引，由bUsePhysIdx 控制
    ' bUsePhysIdx: 非0：使用物理索引，未0 使用逻辑索引

    'Return Values:
    ' 0 failure: 创建设备失败，具体查询GetLastError()
    ' 非0 success: 返回创建的设备句柄
    Public Declare Function USB5622_DEV_Create Lib "USB5622" (ByVal nDeviceIdx As Integer, ByVal bUsePhysIdx As Boolean) As System.IntPtr
    '************************************************************ *
    'Function: 获取可用设备数

    'Description: 获取当前系统插入的设备数量

    'Prototype:
    ' USB5622_Dev_GetCount(int *pCount)

    'Input Parameters:
    ' None

    'Output Parameters:
    ' Count：返回的设备数量

    'Return Values:
    ' 0: 无可用设备，或出错
    ' 非0 success:
    Public Declare Function USB5622_DEV_GetCount Lib "USB5622" () As UInteger
    '************************************************************ *
    'Function: 获取设备的工作速度

    'Description: 获取设备的工作速度，USB-5622工作于全速，返回1

    'Prototype:
    ' USB5622_Dev_GetSpeed(int hDevice, int *pSpeed)

    'Input Parameters:
    ' hDevice：设备的句柄

    'Output Parameters:
    ' pSpeed：返回工作速度，1为全速

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DEV_GetSpeed Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pSpeed As Integer) As Boolean
    '*********************************************************
    'Function: 获取设备物理索引

    'Description: 根据设备句柄，获取设备的物理索引，与逻辑索引对比可知设备的匹配正确性

    '           这个函数可用于检查逻辑索引和物理索引是否相同的设备

    'Prototype:
    ' USB5622_Dev_GetCurrentIdx(int hDevice, int *pLgcIdx, int *pPhysIdx)

    'Input Parameters:
    '  hDevice: 需要查询的设备的句柄

    'Output Parameters:
    ' pLgcIdx：设备逻辑索引
    ' pPhysIdx: 设备物理索引

    'Return Values:
    ' 0 failure: 查询失败
    ' 非0 success:
    Public Declare Function USB5622_DEV_GetCurrentIdx Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pLgcIdx As Integer, ByRef pPhysIdx As Integer) As Boolean
    '*********************************************************
    'Function: 释放设备

    'Description: 释放掉设备，包括设备数据缓冲区等，不释放任务。

    'Prototype:
    ' USB5622_Dev_Release(int hDevice)

    'Input Parameters:
    ' hDevice：设备的句柄

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DEV_Release Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Module: AI 功能函数
    '说明：
    '*********************************************************
    'Function: 初始化（建立）AI 任务

    'Description: 根据传入的任务参数设置来初始化一个AI 任务，后续可启动执行该任务。

    '            由于USB-5622 的AI 与AO 共用一个定时器，因此，AI 与AO 的Rate 要一样，否则选择其中一个为基准。

    '            如若设置多个通道，将对传入的Rate 参数进行修正，使之适合设置的通道================

    'Prototype:
    ' USB5622_AI_InitTask(int hDevice, USB5622_AI_PARAM *pAIParam, hANDLE *pSampEvent)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pAIParam: 返回修改了(矫正了)的任务参数，用户如果要知道采样率矫正到的合适值，可通过该返回实
    ' 现。用户可通过检测pAIParam->nDataFormat 知道目前是按位数据传输还是电压数据传输
    ' pSampEvent: 事件数据

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_InitTask Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAIParam As USB5622_AI_PARAM, ByRef pSampEvent As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 开始执行AI 任务

    'Description: 触发开始执行一个AI 任务，内部自动分配用户读写缓冲区及数据缓冲区大小

    '            任务一经执行，任务将控制设备的工作状态，用户不得擅自调用I/O 写操作，但可以写设备控制寄存器，在完成任务后再恢复。

    'Prototype:
    ' USB5622_AI_StartTask(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_StartTask Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 强制发送软件触发信号

    'Description: 用于强制发送软件触发信号，一方面扫描触发，另一方面执行开始采样

    'Prototype:
    ' USB5622_AI_SendSoftTrig(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 读取状态失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_SendSoftTrig Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 获取采集设备状态值

    'Description: 从设备读取采集状态，包括触发状态，采样情况，内部缓冲区情况等

    'Prototype:
    ' USB5622_AI_GetStatus(int hDevice, USB5622_AI_STATUS *pAIStatus)

    'Input Parameters:
    ' ?hDevice: 设备的句柄

    'Output Parameters:
    ' pAIStatus: 返回设备状态

    'Return Values:
    ' 0 failure: 读取状态失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_GetStatus Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAIStatus As USB5622_AI_STATUS) As Boolean
    '*********************************************************
    'Function: 等待AI 任务完成

    'Description: 阻塞等待设备任务完成==================================

    'Prototype:
    ' USB5622_AI_WaitUntilTaskDone(int hDevice, double fTimeout)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' fTimeout: 超时返回时间，单位秒（S）

    'Return Values:
    ' 0 failure: 读取状态失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_WaitUntilTaskDone Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal fTimeout As Double) As Boolean
    '*********************************************************
    'Function: 采集模拟量(电压)

    'Description: 根据采样范围对AI 码值作电平转换，参考USB5622_AI_GetVoltRangeInfo()

    'Prototype:
    ' USB5622_AI_ReadAnalog(int hDevice, double *fAnlgArray, int nReadSampsPerChan, int *pSampsPerChanRead,
    ' int *pAvailSampsPerChan, double fTimeout)

    'Input Parameters:
    ' ?hDevice: 设备的句柄
    ' ?fAnlgArray: 浮点数组，用于输出电压值
    ' ?n1ReadSampsPerChan 请求的每通道的采样数，如果为负数(-1)，表示为读取采集到的所有可用的采样
    ' ?fTimeout 超时返回参数，单位为秒，秒

    'Output Parameters:
    ' pSampsPerChanRead: 实际返回的每通道的采样数
    ' pAvailSampsPerChan: 总的可用的每通道的采样数

    'Return Values:
    ' 0 failure: AI 读取功能失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_ReadAnalog Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal fAnlgArray() As Double, ByVal nReadSampsPerChan As Integer, ByRef pSampsPerChanRead As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean
    '*********************************************************
    'Function: 采集二进制码（按位采集）

    'Description: 搞度用的读函数，按原始码值采集

    'Prototype:
    'USB5622_AI_ReadBinary(int hDevice, uInt16 *nBinArray, int nReadSampsPerChan,
    'int *pSampsPerChanRead, int *pAvailSampsPerChan, double fTimeout)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nBinArray: 二进制码数组，用于输出二进制流码值; 其数组大小必须大于采样通道数乘以读取的采样个数
    ' nReadSampsPerChan 请求的每通道的采样数，如果为负数(-1)，表示为读取采集到的所有可用的采样
    ' fTimeout 超时返回参数，单位为秒，秒

    'Output Parameters:
    ' pSampsPerChanRead: 实际返回的每通道的采样数
    ' pAvailSampsPerChan：总的可用的每通道的采样数

    'Return Values:
    ' 0 failure: AI 读取功能失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_ReadBinary Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nBinArray() As UShort, ByVal nReadSampsPerChan As Integer, ByRef pSampsPerChanRead As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean
    '*********************************************************
    'Function: 停止执行AI 任务

    'Description: 停止已开始的AI 任务，使之停止采样

    'Prototype:
    ' USB5622_AI_StopTask(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_StopTask Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 释放AI 任务

    'Description: 释放掉一个AI 任务，包括释放传输缓冲区，改变任务状态为空闲等

    'Prototype:
    ' USB5622_AI_ReleaseTask(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_ReleaseTask Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 获取设备的AI 的主要参数信息

    'Description: 获取通道数，电压幅值范围个数，增益个数，内部缓冲大小，采样码值范围，触发电平分辨率，触发电平码值范围等等

    '             用户可以检测其AI 特性，根据特性设置采集使用的最佳参数。

    'Prototype:
    ' USB5622_AI_GetMainInfo(int hDevice, USB5622_AI_MAIN_INFO *pMainInfo)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pMainInfo: 返回设备的AI 主要信息

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_GetMainInfo Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pMainInfo As USB5622_AI_MAIN_INFO) As Boolean
    '*********************************************************
    'Function: 获取设备的采样电平转换信息

    'Description: 获取采样增益模式对应的放大倍数，OFFSET 值及采样码值等信息

    'Prototype:
    ' USB5622_AI_GetVoltRangeInfo(int hDevice, int nSampleRange, USB5622_AI_VOLT_RANGE_INFO *pRangeInfo)

    'Input Parameters:
    ' nChannel：设备的通道，详细参见通道号
    ' nSampleRange：设备的采样的电压范围，USB_5622AI_SAMPRANGE_N10_P10V 等
    'Output Parameters:
    ' pRangeInfo: 该参数返回采样增益对应的其他信息，包括最小/大码值，电压/码系数，电压/码的OFFSET 等信息

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_GetVoltRangeInfo Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer, ByVal nSampleRange As Integer, ByRef pRangeInfo As USB5622_AI_VOLT_RANGE_INFO) As Boolean
    '*********************************************************
    'Function: 获取设备的采样增益信息

    'Description: 获取采样增益模式对应的放大倍数，OFFSET 值及采样码值等信息

    'Prototype:
    ' USB5622_AI_GetVoltGainInfo(int hDevice, int nChannel, int nSampleRange, ..

    'Input Parameters:
    ' nChannel：设备的通道，详细参见通道号
    ' nSampleGain：设备的采样的增益，1MULT,2MULT,4MULT,8MULT

    'Output Parameters:
    ' pGainInfo: 该参数返回采样增益对应的其他信息，包括增益倍数，OFFSET 值采样码值等信息

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_GetVoltGainInfo Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer, ByVal nSampleGain As Integer, ByRef pGainInfo As USB5622_AI_VOLT_GAIN_INFO) As Boolean
    '*********************************************************
    'Function: 获取采样率信息

    'Description: 获取当前采样方式允许的采样率范围

    'Prototype:
    ' USB5622_AI_GetRateInfo(int hDevice, USB5622_AI_SAMP_RATE_INFO *pRateInfo)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pRateInfo: 返回包括最大最小速率，定时器分辨率，定时器分屏系数，速率描述符，速率类型等信息

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_GetRateInfo Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pRateInfo As USB5622_AI_SAMP_RATE_INFO) As Boolean
    '*********************************************************
    'Function: 码与电压转换

    'Description: 把码值转换为浮点的电压值

    'Prototype:
    ' USB5622_AI_ScaleBinToVolt(USB5622_AI_VOLT_RANGE_INFO *pRangeInfo, USB5622_AI_VOLT_GAIN_INFO *pGainInfo, double fVoltArray[], UInt16 nBinArray[], int nScaleSamps, int *pSampsScaled)

    'Input Parameters:
    ' pRangeInfo: 采样范围信息，通过USB5622_AI_GetVoltRangeInfo 获取
    ' pGainInfo: 缩放增益信息，通过USB5622_AI_GetVoltGainInfo 获取
    ' nBinArray: 缩放的码值,为电压的缩放因子
    ' nScaleSamps: 请求的获取的采样数，用户的输入数组大小和输入参数nScaleSamps 共同决定

    'Output Parameters:
    ' fVoltArray: 返回对应的电压值
    ' pSampsScaled: 实际缩放的采样个数

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_ScaleBinToVolt Lib "USB5622" (ByRef pRangeInfo As USB5622_AI_VOLT_RANGE_INFO, ByRef pGainInfo As USB5622_AI_VOLT_GAIN_INFO, ByVal fVoltArray() As Double, ByVal nBinArray() As UShort, ByVal nScaleSamps As Integer, ByRef pSampsScaled As Integer) As Boolean
    '*********************************************************
    'Function: 电压与码值转换

    'Description: 把码值转换为浮点的电压值

    'Prototype:
    'USB5622_AI_ScaleVoltToBin(USB5622_AI_VOLT_RANGE_INFO *pRangeInfo, USB5622_AI_VOLT_GAIN_INFO *pGainInfo, uInt16 nBinArray[], double fVoltArray[], int nScaleSamps, int *pSampsScaled)

    'Input Parameters:
    ' pRangeInfo: 采样范围信息，通过USB5622_AI_GetVoltRangeInfo 获取
    ' pGainInfo: 缩放增益信息，通过USB5622_AI_GetVoltGainInfo 获取
    ' fVoltArray: 被缩放的电压值
    ' nScaleSamps: 请求的获取的采样数，用户的输入数组大小和输入参数nScaleSamps 共同决定

    'Output Parameters:
    ' nBinArray: 返回转换的码值，为浮点电压的缩放因子
    ' pSampsScaled: 实际缩放的采样个数

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_ScaleVoltToBin Lib "USB5622" (ByRef pRangeInfo As USB5622_AI_VOLT_RANGE_INFO, ByRef pGainInfo As USB5622_AI_VOLT_GAIN_INFO, ByVal nBinArray() As UShort, ByVal fVoltArray() As Double, ByVal nScaleSamps As Integer, ByRef pSampsScaled As Integer) As Boolean
    '*********************************************************
    'Function: 校验AI 任务参数的正确性

    'Description: 校验AI 任务的参数，矫正错误的参数，便于设置合适任务参数

    'Prototype:
    ' USB5622_AI_VerifyParam(int32 hDevice, USB5622_AI_PARAM *pAIParam)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' pAIParam：AI 任务参数

    'Output Parameters:
    ' pAIParam：返回校验后的合适参数

    'Return Values:
    ' 0 failure: 检验失败
    ' 非0 success:
    Public Declare Function USB5622_AI_VerifyParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAIParam As USB5622_AI_PARAM) As Boolean
    '*********************************************************
    'Function: 加载设备AI 任务参数

    'Description: 改加载函数用于USB5622_AI_InitTask 后，更改AI 任务参数，这些改变的参数将在下一次启动执行
    '任务时生效。

    'Prototype:
    ' USB5622_AI_LoadParam(int hDevice, USB5622_AI_PARAM *pAIParam)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' pAIParam：重新设定的AI 任务参数

    'Return Values:
    ' 0 failure: 改变参数失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_LoadParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAIParam As USB5622_AI_PARAM) As Boolean
    '*********************************************************
    'Function: 保存设备的AI 任务参数

    'Description: 该函数用于保存当前的AI 任务的参数到用户空间

    'Prototype:
    ' USB5622_AI_SaveParam(int hDevice, USB5622_AI_PARAM *pAIParam)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pAIParam：返回当前的任务参数

    'Return Values:
    ' 0 failure: 保存参数失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_SaveParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAIParam As USB5622_AI_PARAM) As Boolean
    '*********************************************************
    'Function: 获取AI 任务的默认参数

    'Description: 该函数用于获取一个默认的AI 任务参数，用户可使用该参数来初始化AI 任务，初始化失败，
    ' 检查GetLastError(), 确保参数设置正确

    'Prototype:
    ' USB5622_AI_ResetParam(int hDevice, USB5622_AI_PARAM *pAIParam)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pAIParam：返回AI 任务参数

    'Return Values:
    ' 0 failure: 初始化错误，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AI_ResetParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAIParam As USB5622_AI_PARAM) As Boolean

    '*********************************************************
    'Module: AO 功能函数
    '说明：
    '*********************************************************
    'Function: 初始化（建立）AO 任务

    'Description: 根据传入的任务参数设置来初始化一个AO 任务，后续可启动执行该任务。

    '             由于USB-5622 的AI 与AO 共用一个定时器，因此，AI 与AO 的Rate 要一样，否则选择其中一个为基准

    'Prototype:
    ' USB5622_AO_InitTask(int hDevice, USB5622_AO_PARAM *pAOParam, int *pSampEvent)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pAOParam: 返回修改了(矫正了)的任务参数，用户如果要知道采样率矫正到的合适值，可通过该返回实
    ' 现。用户可通过检测pAOParam->nDataFormat 知道目前是按位数据传输还是电压数据传输
    ' pSampEvent: 事件数据

    'Return Values:
    ' 0 failure: 创建设备失败，具体查询GetLastError()
    ' 非0 success: 返回创建的设备句柄
    Public Declare Function USB5622_AO_InitTask Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAOParam As USB5622_AO_PARAM, ByRef pSampEvent As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 开始执行AO 任务

    'Description: 触发开始执行一个AO 任务，内部自动分配用户读写缓冲区及数据缓冲区大小
    '             任务一经执行，任务将控制设备的工作状态，用户不得擅自调用I/O 写操作，但可以写设备控制寄存器，在完成任务后再恢复。

    'Prototype:
    ' USB5622_AO_StartTask(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 读取状态失败，具体查询GetLastError()
    ' 非0 success: AO 任务状态值
    Public Declare Function USB5622_AO_StartTask Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 强制发送软件触发信号

    'Description: 用于强制发送软件触发信号，一方面扫描触发，另一方面执行开始采样

    'Prototype:
    ' USB5622_AO_SendSoftTrig(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 读取状态失败，具体查询GetLastError()
    ' 非0 success: AO 任务状态值
    Public Declare Function USB5622_AO_SendSoftTrig Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 获取输出设备状态值

    'Description: 从设备读取输出状态，包括触发状态，采样更新情况，内部缓冲区情况等

    'Prototype:
    ' USB5622_AO_GetStatus(int hDevice, USB5622_AO_STATUS *pAOStatus)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pAOStatus: 返回设备状态

    'Return Values:
    ' 0 failure: 读取状态失败，具体查询GetLastError()
    ' 非0 success: AO 任务状态值
    Public Declare Function USB5622_AO_GetStatus Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAOStatus As USB5622_AO_STATUS) As Boolean
    '*********************************************************
    'Function: 等待AO 任务完成

    'Description: 阻塞等待设备任务完成

    'Prototype:
    ' USB5622_AO_WaitUntilTaskDone(int hDevice, double fTimeout)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' fTimeout: 超时返回时间，单位秒（S）

    'Return Values:
    ' 0 failure: 读取状态失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_WaitUntilTaskDone Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal fTimeout As Double) As Boolean
    '*********************************************************
    'Function: 输出电压数据

    'Description: 根据采样范围对AO 码值作电平转换，参考pTask->VoltRangeInfo。

    'Prototype:
    ' USB5622_AO_WriteAnalog(int hDevice, double *fAnlgArray, int nWriteSampsPerChan,
    ' int *pSampsPerChanWritten, int *pAvailSampsPerChan, double fTimeout)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' fAnlgArray: 浮点数组，用于输出电压值
    ' nWriteSampsPerChan 请求的每通道的采样数
    ' fTimeout 超时返回参数，单位为秒，秒

    'Output Parameters:
    ' pSampsPerChanWritten: 实际写到设备的每通道的采样数
    ' pAvailSampsPerChan: 设备已有的每通道的采样数

    'Return Values:
    ' 0 failure: 写失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_WriteAnalog Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal fAnlgArray() As Double, ByVal nWriteSampsPerChan As Integer, ByRef pSampsPerChanWritten As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean
    '*********************************************************
    'Function: 采集二进制码（按位采集）

    'Description: 搞度用的读函数，按原始码值采集

    'Prototype:
    ' USB5622_AO_WriteBinary(int hDevice, UInt16 *nBinArray, int nWriteSampsPerChan,
    ' int *pSampsPerChanWritten, int *pAvailSampsPerChan, double fTimeout)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nBinArray: 二进制码数组，用于输出二进制流码值; 其数组大小必须大于采样通道数乘以读取的采样个数
    ' nWriteSampsPerChan 请求的每通道的采样数
    ' fTimeout 超时返回参数，单位为秒，秒

    'Output Parameters:
    ' pSampsPerChanWritten: 实际写的每通道的采样数
    ' pAvailSampsPerChan: 设备已有的每通道的采样数

    'Return Values:
    ' 0 failure: AO 读取功能失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_WriteBinary Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nBinArray() As UShort, ByVal nWriteSampsPerChan As Integer, ByRef pSampsPerChanWritten As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean
    '*********************************************************
    'Function: 回采（读回）电压数据

    'Description: 回读最后输出的模拟数据，根据采样范围对AO 码值作电平转换，参考pTask->VoltRangeInfo。

    'Prototype:
    ' USB5622_AO_ReadbackAnalog(int hDevice, double *fAnlgArray)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' fAnlgArray: 浮点数组，返回输出的最后的电压值，数组个数等于AO 总的通道数，排序按通道递增

    'Return Values:
    ' 0 failure: 写失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_ReadbackAnalog Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal fAnlgArray() As Double) As Boolean
    '*********************************************************
    'Function: 回采（读回）二进制码（按位采集）

    'Description: 搞度用的读函数，回读最后的按原始码值

    'Prototype:
    ' USB5622_AO_ReadbackBinary(int hDevice, uInt16 *nBinArray)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nBinArray: 二进制码数组，用于输出的最后二进制流码值; 其数组大小必须大于AO总的通道数，排序按通道递增

    'Output Parameters:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_ReadbackBinary Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nBinArray() As UShort) As Boolean
    '*********************************************************
    'Function: 停止执行AO 任务

    'Description: 停止已开始的AO 任务，使之停止输出

    'Prototype:
    ' USB5622_AO_StopTask(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_StopTask Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 释放AO 任务

    'Description: 指定已初始化的AO 任务(必须在停止之后使用该函数)

    'Prototype:
    ' USB5622_AO_ReleaseTask(int hDevice)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_ReleaseTask Lib "USB5622" (ByVal hDevice As System.IntPtr) As Boolean
    '*********************************************************
    'Function: 获取设备的AO 的主要参数信息

    'Description: 获取通道数，电压幅值范围个数，增益个数，内部缓冲大小，采样码值范围，触发电平分辨率，
    ' 触发电平码值范围等等
    '             用户可以检测其AI 特性，根据特性设置采集使用的最佳参数。

    'Prototype:
    ' USB5622_AO_GetMainInfo(int hDevice, USB5622_AO_MAIN_INFO *pMainInfo)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pMainInfo: 返回设备的AO 主要信息

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_GetMainInfo Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pMainInfo As USB5622_AO_MAIN_INFO) As Boolean
    '*********************************************************
    'Function: 获取设备采样范围信息

    'Description: 获取采样范围模式对应的放大倍数，OFFSET 值及采样码值等信息

    'Prototype:
    ' USB5622_AO_GetRangeInfo(int hDevice, int nChannel, int nSampleRange,
    ' USB5622_AO_VOLT_RANGE_INFO *pRangeInfo)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nChannel: 设备的通道，详细参见通道号
    ' nSampleRange：设备的范围，USB_5622AO_SAMPRANGE_0p005P5V 等

    'Output Parameters:
    ' pRangeInfo: 该参数返回采样范围对应的其他信息，包括最小/大码值，电压/码系数，电压/码的OFFSET等信息

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_GetRangeInfo Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer, ByVal nSampleRange As Integer, ByRef pRangeInfo As USB5622_AO_VOLT_RANGE_INFO) As Boolean
    '*********************************************************
    'Function: 获取采样率信息

    'Description: 获取当前采样方式允许的采样率范围

    'Prototype:
    ' USB5622_AO_GetRateInfo(int hDevice, USB5622_AO_SAMP_RATE_INFO *pRateInfo)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pRateInfo: 返回包括最大最小速率，定时器分辨率，定时器分屏系数，速率描述符，速率类型等信息

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_GetRateInfo Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pRateInfo As USB5622_AO_SAMP_RATE_INFO) As Boolean
    '*********************************************************
    'Function: 码与电压转换

    'Description: 把码值转换为浮点的电压值

    'Prototype:
    ' USB5622_AO_ScaleBinToVolt(USB5622_AO_VOLT_RANGE_INFO *pRangeInfo, double fVoltArray[], UInt16 nBinArray[], int nScaleSamps, int *pSampsScaled)

    'Input Parameters:
    ' pRangeInfo: 采样范围信息，通过USB5622_AO_GetVoltRangeInfo 获取
    ' nBinArray: 需要缩放的码值
    ' nScaleSamps: 请求的获取的采样数，用户的输入数组大小和输入参数nScaleSamps 共同决定

    'Output Parameters:
    ' fVoltArray: 返回对应的电压值
    ' pSampsScaled: 实际缩放的采样个数

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_ScaleBinToVolt Lib "USB5622" (ByRef pRangeInfo As USB5622_AO_VOLT_RANGE_INFO, ByVal fVoltArray() As Double, ByVal nBinArray() As UShort, ByVal nScaleSamps As Integer, ByRef pSampsScaled As Integer) As Boolean
    '*********************************************************
    'Function: 电压转码值

    'Description: 把码值转换为浮点的电压值

    'Prototype:
    ' USB5622_AO_ScaleVoltToBin(USB5622_AO_VOLT_RANGE_INFO *pRangeInfo, UInt16 nBinArray[], double fVoltArray[], int nScaleSamps, int *pSampsScaled)

    'Input Parameters:
    ' pRangeInfo: 采样范围信息，通过USB5622_AO_GetVoltRangeInfo 获取
    ' fVoltArray: 需要缩放的电压值
    ' nScaleSamps: 请求的获取的采样数，用户的输入数组大小和输入参数nScaleSamps 共同决定

    'Output Parameters:
    ' nBinArray: 返回转换的码值
    ' pSampsScaled: 实际缩放的采样个数

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_ScaleVoltToBin Lib "USB5622" (ByRef pRangeInfo As USB5622_AO_VOLT_RANGE_INFO, ByVal nBinArray() As UShort, ByVal fVoltArray() As Double, ByVal nScaleSamps As Integer, ByRef pSampsScaled As Integer) As Boolean
    '*********************************************************
    'Function: 校验AO 任务参数的正确性

    'Description: 校验AO 任务的参数，矫正错误的参数，便于设置合适任务参数

    'Prototype:
    ' USB5622_AO_VerifyParam(int32 hDevice, USB5622_AO_PARAM *pAOParam)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' pAOParam：AO 任务参数

    'Output Parameters:
    ' pAOParam：返回校验后的合适参数

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_VerifyParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAOParam As USB5622_AO_PARAM) As Boolean
    '*********************************************************
    'Function: 加载设备AO 任务参数

    'Description: 改加载函数用于USB5622_AO_InitTask 后，更改AO 任务参数，这些改变的参数将在下一次启动执行任务时生效。
    'Prototype:
    ' USB5622_AO_LoadParam(int hDevice, USB5622_AO_PARAM *pAOParam)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' pAOParam：重新设定的AO 任务参数

    'Return Values:
    ' 0 failure: 改变参数失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_LoadParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAOParam As USB5622_AO_PARAM) As Boolean
    '*********************************************************
    'Function: 保存设备的AO 任务参数

    'Description: 该函数用于保存当前的AO 任务的参数到用户空间

    'Prototype:
    ' USB5622_AO_SaveParam(int hDevice, USB5622_AO_PARAM *pAOParam)

    'Input Parameters:
    ' hDevice: 设备的句柄
    'Output Parameters:
    ' pAOParam：返回当前的任务参数

    'Return Values:
    ' 0 failure: 保存参数失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_SaveParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAOParam As USB5622_AO_PARAM) As Boolean
    '*********************************************************
    'Function: 获取AO 任务的默认参数

    'Description: 该函数用于获取一个默认的AO 任务参数，用户可使用该参数来初始化AO 任务，初始化失败，
    ' 检查GetLastError(), 确保参数设置正确

    'Prototype:
    ' USB5622_AO_ResetParam(int hDevice, USB5622_AO_PARAM *pAOParam)

    'Input Parameters:
    ' hDevice: 设备的句柄

    'Output Parameters:
    ' pAOParam：返回AO 任务参数

    'Return Values:
    ' 0 failure: 初始化错误，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_AO_ResetParam Lib "USB5622" (ByVal hDevice As System.IntPtr, ByRef pAOParam As USB5622_AO_PARAM) As Boolean
    '*********************************************************
    'Module: RPM 功能函数
    '说明：
    '************************************************************ *
    'Function: 初始化（建立）定时/计数器任务

    'Description: 根据传入的任务参数设置来初始化一个定时/计数器任务，后续可启动执行该任务。如果有用户缓冲
    ' 区和事件设置，将自动的分配相应的缓冲区，事件可通过USB5622_WaitForEvent()等待

    'Prototype:
    ' USB5622_CTR_InitTask(int hDevice, int nChannel, USB5622_CTR_PARAM *pRPMParam)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nChannel：设备的计数器通道号，如USB5622_CTR0 等
    ' pRPMParam: 参数

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_CTR_InitTask Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer, ByRef pCTRParam As USB5622_CTR_PARAM) As Boolean
    '************************************************************ *
    'Function: 开始执行计数器任务

    'Description: 触发开始执行一个定时/计数器任务，内部自动分配用户读写缓冲区及数据缓冲区大小
    '             任务一经执行，任务将控制设备的工作状态，用户不得擅自调用I/O 写操作，但可以写设备控制寄存器
    'Prototype:
    ' USB5622_CTR_StartTask(int hDevice, int nChannel)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nChannel：设备的计数器通道号，如USB5622_CTR0 等

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_CTR_StartTask Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer) As Boolean
    '************************************************************ *
    'Function: 连续计数值函数

    'Description: 读取计数值,连续计数任务需开始任务后才可调用该函数，该函数主动从USB-5622 计数器中读取
    '             信息

    'Prototype:
    ' USB5622_CTR_ReadCounter(int hDevice, int nChannel, int *pCountVal)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nChannel：设备的计数器通道号，如USB5622_CTR0 等

    'Output Parameters:
    ' pCountVal: 获取的计数值

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_CTR_ReadCounter Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer, ByRef pCountVal As Integer) As Boolean
    '************************************************************ *
    'Function: 停止定时/计数器任务

    'Description: 停止掉已开始的定时/计数器任务

    'Prototype:
    ' USB5622_CTR_StopTask(int hDevice, int nChannel)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nChannel：设备的计数器通道号，如USB5622_CTR0 等

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_CTR_StopTask Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer) As Boolean
    '************************************************************ *
    'Function: 释放定时/计数器任务

    'Description: 删除已停止的定时/计数器任务，从任务列表中释放出来，释放掉数据缓冲区和事件句柄

    'Prototype:
    ' USB5622_CTR_ReleaseTask(int hDevice, int nChannel)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nChannel：设备的计数器通道号，如USB5622_CTR0 等

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_CTR_ReleaseTask Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nChannel As Integer) As Boolean
    '************************************************************ *
    'Module: DIO 功能函数
    '说明：
    '*****************************************************************
    'Function: 读 指定数字端口号上的位值，如0/1

    'Description: 读取指定数字端口号上的数字数据，如nPort=0

    'Prototype:
    ' USB5622_DIO_ReadPort(int hDevice, int nPort, int *pPortData)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nPort: 设备的数字端口号

    'Output Parameters:
    ' pPortData: 返回读取的数字数据，

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DIO_ReadPort Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nPort As Integer, ByRef pPortData As Integer) As Boolean
    '*****************************************************************
    'Function: 写指定数字端口号上的位值，如0/1

    'Description: 往指定端口号上写数字数

    'Prototype:
    'USB5622_DIO_WritePort(int hDevice, int nPort, uInt8 nPortData)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nPort: 设备的数字端口号
    ' nPortData: 要写入的数字数值

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DIO_WritePort Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nPort As Integer, ByVal nPortData As Integer) As Boolean
    '*****************************************************************
    'Function: 读指定数字端口上的各个数字线的位值

    'Description: 读取指定的数字端口上各个线上的数据，得到数据数组

    'Prototype:
    ' USB5622_DIO_ReadLines(int32 hDevice, int nPort, uInt8 bLineDataArray[])

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nPort: 设备的数字端口号

    'Output Parameters:
    'bLineDataArray[]: 返回数字线阵列，数组大小取决于数字端口上数字线的数量

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DIO_ReadLines Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nPort As Integer, ByVal bLineDataArray() As Integer) As Boolean
    '*****************************************************************
    'Function: 写指定数字接口上的各个数字线上的数据

    'Description: 改函数用于 数字端口上数字线写

    'Prototype:
    ' USB5622_DIO_WriteLines(int32 hDevice, int nPort, uInt8 bLineDataArray[])

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nPort: 设备的数字端口号
    ' bLineDataArray[]: 数字线阵列，数组大小取决于数字端口上数字线的数量

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DIO_WriteLines Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nPort As Integer, ByVal bLineDataArray() As Integer) As Boolean
    '************************************************************* ***
    'Function: 读指定的数字线上的位值(0/1)

    'Description: 读取指定的数字线上的数据

    'Prototype:
    ' USB5622_DIO_ReadLine(int hDevice, int nPort, int nLine, uInt8 *bLineData)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nPort: 设备的数字端口号
    ' nLine: 指定的数字线,port0 上的，如00，01

    'Output Parameters:
    'bLineData: 读取到的数据

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DIO_ReadLine Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nPort As Integer, ByVal nLine As Integer, ByRef pLineData As Integer) As Boolean


    '************************************************************* ***
    'Function: 写指定的数字线上的位值(0/1)

    'Description: 写数据到指定的数字线上

    'Prototype:
    ' USB5622_DIO_WriteLine(int hDevice, int nPort, int nLine, uInt8 nLineData)

    'Input Parameters:
    ' hDevice: 设备的句柄
    ' nPort: 设备的数字端口号
    ' nLine: 指定的数字线
    ' nLineData: 写入的数据

    'Return Values:
    ' 0 failure: 失败，具体查询GetLastError()
    ' 非0 success:
    Public Declare Function USB5622_DIO_WriteLine Lib "USB5622" (ByVal hDevice As System.IntPtr, ByVal nPort As Integer, ByVal nLine As Integer, ByVal bLineData As Integer) As Boolean
End Module
End Namespace
