Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.InteropServices

Namespace Sys
''' <summary>
''' Declarations for the USB5622E native driver. Every structure below is handed to native code by
''' reference and laid out in declaration order, which is the default for a Visual Basic Structure.
''' Field order, field types and the Reserved fields together fix the byte layout the driver reads
''' and writes. Moving, retyping or dropping any field shifts every field after it.
''' </summary>
Module USB5622E
    '///////////////////Constant definition//////////////////////////////
    Public Const USB5622E_AI_MAX_CHANNELS As Integer = 22          'Max analog input channels
    ''' <summary>
    ''' Two AO channels, matching the two channel slots CHParam0 and CHParam1 in USB5622E_AO_PARAM.
    ''' </summary>
    Public Const USB5622E_AO_MAX_CHANNELS As Integer = 2           'Max output channels

    Public Const USB5622E_DIO_MAX_PORTS As Integer = 2             'Max digital ports
    Public Const USB5622E_DIO_PORT0_MAX_LINES As Integer = 8       'Max digital port0 lines
    Public Const USB5622E_DIO_PORT1_MAX_LINES As Integer = 8       'Max digital port1 lines

    ''' <summary>
    ''' Port numbers are zero-based and must stay below USB5622E_DIO_MAX_PORTS (2). They are the
    ''' nPort argument of the DIO functions.
    ''' </summary>
    Public Const USB5622E_DIO_PORT0 As Integer = 0                 'Digital port0 define
    Public Const USB5622E_DIO_PORT1 As Integer = 1                 'Digital port1 define

    ''' <summary>
    ''' These are codes, not multipliers. USB5622E_AI_SAMPGAIN_8MULT is 3, so passing a factor such
    ''' as 8 names no defined code. The real factor comes back in
    ''' USB5622E_AI_VOLT_GAIN_INFO.fAmpFactor.
    ''' </summary>
    Public Const USB5622E_AI_SAMPGAIN_1MULT As Integer = 0
    Public Const USB5622E_AI_SAMPGAIN_2MULT As Integer = 1
    Public Const USB5622E_AI_SAMPGAIN_4MULT As Integer = 2
    Public Const USB5622E_AI_SAMPGAIN_8MULT As Integer = 3

    Public Const USB5622E_AI_REFGND_RSE As Integer = 0             'Referenced single-ended
    Public Const USB5622E_AI_REFGND_NRSE As Integer = 1            'Non-referenced single-ended   
    Public Const USB5622E_AI_REFGND_DIFF As Integer = 2            'Differential    

    Public Const USB5622E_AI_CHAN_SCANMODE_CONTINUOUS As Integer = 0  ' Scan in sequence with max speed
    Public Const USB5622E_AI_CHAN_SCANMODE_GROUP As Integer = 1       ' Scan in sequence with interval settled

    Public Const USB5622E_AI_SAMPSIGNAL_AI As Integer = 0             ' Sample ADC input signal
    Public Const USB5622E_AI_SAMPSIGNAL_0V As Integer = 1             ' Sample 0V
    Public Const USB5622E_AI_SAMPSIGNAL_2D5V As Integer = 2           ' Sample 2.5V
    Public Const USB5622E_AI_SAMPSIGNAL_5V As Integer = 3             ' Sample 5V

    ''' <summary>
    ''' AI range codes run 0 to 4 and differ from the AO codes below. Here 4 means 0 to 5 V, while
    ''' AO code 4 means -10 to +10 V. Use this set in USB5622E_AI_PARAM.nSampleRange.
    ''' </summary>
    Public Const USB5622E_AI_SAMPRANGE_N10_P10V As Integer = 0        'Voltage input range N10_P10V
    Public Const USB5622E_AI_SAMPRANGE_N5_P5V As Integer = 1          'Voltage input range N5_P5V
    Public Const USB5622E_AI_SAMPRANGE_N2D5_P2D5V As Integer = 2      'Voltage input range N2D5_P2D5V
    Public Const USB5622E_AI_SAMPRANGE_0_P10V As Integer = 3          'Voltage input range 0_P10V
    Public Const USB5622E_AI_SAMPRANGE_0_P5V As Integer = 4           'Voltage input range 0_5V

    ''' <summary>
    ''' No AI mode uses 1; value 1 exists only as the AO mode ONE_HWTIMED. These numbers reach the
    ''' driver unchanged, so do not renumber them.
    ''' </summary>
    Public Const USB5622E_AI_SAMPMODE_ONE_DEMAND As Integer = 0       'Sample one time on demand
    Public Const USB5622E_AI_SAMPMODE_FINITE As Integer = 2           'Sample finite sets of samples
    Public Const USB5622E_AI_SAMPMODE_CONTINUOUS As Integer = 3       'Sample continuous sets of samples

    Public Const USB5622E_AI_CLKSRC_LOCAL As Integer = 0              'Clock source local
    Public Const USB5622E_AI_CLKSRC_CLKIN As Integer = 1              'Clock source CLKIN

    ''' <summary>
    ''' The AI and AO trigger directions share numbers but are separate constants. Use the set that
    ''' matches the structure being filled.
    ''' </summary>
    Public Const USB5622E_AI_TRIGDIR_FALLING As Integer = 0           'Analog trigger falling edge
    Public Const USB5622E_AI_TRIGDIR_RISING As Integer = 1            'Analog trigger rising edge
    Public Const USB5622E_AI_TRIGDIR_CHANGE As Integer = 2            'Analog trigger any edge

    Public Const USB5622E_AI_POLAR_BIPOLAR As Integer = 0             'Bipolar
    Public Const USB5622E_AI_POLAR_UNIPOLAR As Integer = 1            'Unipolar


    ''' <summary>
    ''' AO range codes run 0 to 5 and go in USB5622E_AO_CH_PARAM.nSampleRange. The same number means
    ''' a different range in the AI table.
    ''' </summary>
    Public Const USB5622E_AO_SAMPRANGE_0_P5V As Integer = 0          'Voltage output range 0V~5V
    Public Const USB5622E_AO_SAMPRANGE_0_P10V As Integer = 1         'Voltage output range 0V~10V
    Public Const USB5622E_AO_SAMPRANGE_0_P10D8V As Integer = 2       'Voltage output range 0V~10.8V
    Public Const USB5622E_AO_SAMPRANGE_N5_P5V As Integer = 3         'Voltage output range -5~+5V
    Public Const USB5622E_AO_SAMPRANGE_N10_P10V As Integer = 4       'Voltage output range -10V~+10V
    Public Const USB5622E_AO_SAMPRANGE_N10D8_P10D8V As Integer = 5   'Voltage output range -10.8V~+10.8V

    ''' <summary>
    ''' AO modes 0, 2 and 3 carry the same numbers as the AI modes of the same names.
    ''' </summary>
    Public Const USB5622E_AO_SAMPMODE_ONE_DEMAND As Integer = 0       'Update one time on demand
    Public Const USB5622E_AO_SAMPMODE_ONE_HWTIMED As Integer = 1      'Update one time on hardware timed
    Public Const USB5622E_AO_SAMPMODE_FINITE As Integer = 2           'Update finite sets of samples
    Public Const USB5622E_AO_SAMPMODE_CONTINUOUS As Integer = 3       'Update continuous sets of samples

    Public Const USB5622E_AO_CLKSRC_LOCAL As Integer = 0              'Clock source local
    Public Const USB5622E_AO_CLKSRC_CLKIN As Integer = 1              'Clock source CLKIN

    Public Const USB5622E_AO_TRIGDIR_FALLING As Integer = 0           'Analog trigger falling edge
    Public Const USB5622E_AO_TRIGDIR_RISING As Integer = 1            'Analog trigger rising edge
    Public Const USB5622E_AO_TRIGDIR_CHANGE As Integer = 2            'Analog trigger any edge

    Public Const USB5622E_AO_POLAR_BIPOLAR As Integer = 0             'Bipolar
    Public Const USB5622E_AO_POLAR_UNIPOLAR As Integer = 1            'Unipolar

    ''' <summary>
    ''' -1 lies outside both range tables (AI 0 to 4, AO 0 to 5).
    ''' </summary>
    Public Const USB5622E_AO_SAMPRANGE_FROM_DEVICE As Integer = -1
    '//////////////  Counter macrodefinitions   ///////////////
    Public Const USB5622E_CTR_GATEMODE_POSITIVE_0 As Integer = 0       'Gate is active high, Low=disable, High=enable.
    ''' <summary>
    ''' Gate modes 0 to 5 go in USB5622E_CTR_PARAM.nGateMode.
    ''' </summary>
    Public Const USB5622E_CTR_GATEMODE_RISING_1 As Integer = 1         'Disable-on-next-source-edge to enable-on-next-source-edge.  
    Public Const USB5622E_CTR_GATEMODE_POSITIVE_2 As Integer = 2       'Gate is active high to low, High=disable, Low=enable. GATE is known as PAUSE for this mode.  
    Public Const USB5622E_CTR_GATEMODE_POSITIVE_3 As Integer = 3       'Gate is active low, Low=disable, High=enable. For 8254, the GATE is always active high.  
    Public Const USB5622E_CTR_GATEMODE_POSITIVE_4 As Integer = 4       'Gate is active high to low,  High=disable, low=enable. GATE is known as PAUSE for this mode.  
    Public Const USB5622E_CTR_GATEMODE_RISING_5 As Integer = 5        'Gate is active high to low, high=disable, low=enable. For 8254, the GATE is always active high.  

    '///////////////////Structure type///////////////////////////////////

    '===================Analog input structure==========================

    Public Structure USB5622E_AI_CH_PARAM
        ''' <summary>
        ''' One channel's setup: six Integers, 24 bytes. nSampleGain takes a USB5622E_AI_SAMPGAIN_
        ''' code and nRefGround a USB5622E_AI_REFGND_ code.
        ''' </summary>
        Dim nChannel As Integer
        Dim nSampleGain As Integer             ' in, see "PROGRAMMABLE GAIN SETTING",
                                               ' If DIFF is used, the sample gain factor is fixed to be 0.2
        Dim nRefGround As Integer              ' in, analog input reference ground,
                                               ' USB5622E_AI_REFGND_RSE/USB5622E_AI_REFGND_DIFF
        Dim nReserved0 As Integer
        ''' <summary>
        ''' The reserved Integers keep each slot at 24 bytes, and the offsets in USB5622E_AI_PARAM
        ''' depend on that size.
        ''' </summary>
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
    End Structure

    ''' <summary>
    ''' Fifteen Integers, 60 bytes. USB5622E_AO_MAIN_INFO has fourteen (56 bytes), so the two types
    ''' cannot be swapped.
    ''' </summary>
    Public Structure USB5622E_AI_MAIN_INFO

        Dim nChannelCount As Integer
        Dim nSampRangeCount As Integer         ' out, get the count of ranges.
        Dim nSampGainCount As Integer          ' out, get the count of sample gain
        Dim nCouplingCount As Integer          ' out, get the count of coupling
        Dim nImpedanceCount As Integer         ' out, get the count of impedance
        Dim nDepthOfMemory As Integer
        Dim nSampResolution As Integer
        ''' <summary>
        ''' For example, a 16-bit resolution gives 65536 codes, 0 to 65535, which is also the full
        ''' range of the UShort arrays used for binary samples.
        ''' </summary>
        Dim nSampCodeCount As Integer          ' out, get the code count = 2^sample resolution
        Dim nTrigLvlResolution As Integer           ' out, resolution of trig level.
        Dim nTrigLvlCodeCount As Integer            ' out, code count of trig level.
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
    End Structure

    ''' <summary>
    ''' Fixed block of 488 bytes. nSampChanCount sits at offset 0 and the sixteen 24-byte channel
    ''' slots fill 4 to 388. The seven Integers after them bring fSampleRate to offset 416, which is
    ''' 8-byte aligned with no padding. Adding or removing a slot moves every later field by 24
    ''' bytes.
    ''' </summary>
    Public Structure USB5622E_AI_PARAM
        Dim nSampChanCount As Integer
        ''' <summary>
        ''' The slots are separate named fields, CHParam0 to CHParam15, because a managed array
        ''' field would not be stored inline in the structure.
        ''' </summary>
        Dim CHParam0 As USB5622E_AI_CH_PARAM
        Dim CHParam1 As USB5622E_AI_CH_PARAM
        Dim CHParam2 As USB5622E_AI_CH_PARAM
        Dim CHParam3 As USB5622E_AI_CH_PARAM
        Dim CHParam4 As USB5622E_AI_CH_PARAM
        Dim CHParam5 As USB5622E_AI_CH_PARAM
        Dim CHParam6 As USB5622E_AI_CH_PARAM
        Dim CHParam7 As USB5622E_AI_CH_PARAM
        Dim CHParam8 As USB5622E_AI_CH_PARAM
        Dim CHParam9 As USB5622E_AI_CH_PARAM
        Dim CHParam10 As USB5622E_AI_CH_PARAM
        Dim CHParam11 As USB5622E_AI_CH_PARAM
        Dim CHParam12 As USB5622E_AI_CH_PARAM
        Dim CHParam13 As USB5622E_AI_CH_PARAM
        Dim CHParam14 As USB5622E_AI_CH_PARAM
        Dim CHParam15 As USB5622E_AI_CH_PARAM
        Dim nChanScanMode As Integer           ' in, use these options:
        ' USB5622E_AI_CHAN_SCANMODE_CONTINUOUS: scan the analog input channels in sequence with maximum speed
        ' USB5622E_AI_CHAN_SCANMODE_GROUP : in case of scanning group channels, the whole group channels are
        '                scanned in sequence and the group interval is controlled by the parameter nGroupInterval
        Dim nGroupLoops As Integer             ' in, channel group loops. It is useless in case of "CONTINUOUS" scan mode
        Dim nGroupInterval As Integer          ' in, interval of two groups. It is useless in case of "CONTINUOUS" scan mode
        Dim nSampleSignal As Integer           ' in, to set the sample signal,USB5622E_AI_SAMPSIGNAL_XX.
        Dim nSampleRange As Integer            ' in, voltage range
        'USB5622E_AI_SAMPRANGE_N10_P10V
        'USB5622E_AI_SAMPRANGE_N5_P5V
        'USB5622E_AI_SAMPRANGE_N2D5_P2D5V
        'USB5622E_AI_SAMPRANGE_0_P10V
        'USB5622E_AI_SAMPRANGE_0_P5V  
        Dim nSampleMode As Integer             ' in, sample mode
        ' USB5622E_AI_SAMPMODE_ONE_DEMAND,
        ' USB5622E_AI_SAMPMODE_FINITE,
        ' USB5622E_AI_SAMPMODE_CONTINUOUS,
        Dim nSampsPerChan As Integer           ' in, samples per channel, must be less than memory depth divided by channel count.
        Dim fSampleRate As Double                   ' in, clock source set to USB5622E_AI_CLKSRC_LOCAL:
        ' in Hz,maximum single channel rate = 50k/number of channels, (Here the 50k is a fake data.
        ' Maximum sample rate is closely related with the number of channels.
        ' You can get accurate the range of sample rate by using the "USB5622E_AI_GetRateInfo" function.
        ' (You should notice that for any sample me, the buff font of video memory has 1K point, if a user set the sample rate or number of channels or sample resolution      
        ' can not keep the rule of above formula, the block reading function of this devie is invalid and yet the USB5622E_AI_ReadAnalog() and 
        ' USB5622E_AI_ReadBinary() function should be used for data transfer).
        ' clock source set to USB5622E_AI_CLKSRC_CLKIN:
        ' in Hz,maximum signle channel rate is (X-8)M, here X is the clock output frequency of other connecting
        ' to this for this device.
        Dim nClockSource As Integer            ' in, clock source USB5622E_AI_CLKSRC_LOCAL/USB5622E_AI_CLKSRC_CLKIN
        ''' <summary>
        ''' This and the other b-prefixed fields are Integer, so each flag stays 4 bytes wide. A
        ''' Boolean field would also marshal to 4 bytes, but it would make the structure
        ''' non-blittable.
        ''' </summary>
        Dim bClockOutput As Integer            ' in, set and get the bool clock output status        
        Dim nReserved0 As Integer              ' in, set and get sample clock phase 
        Dim nReserved1 As Integer              ' in, set and get if the two neighbour sample source of each channel is connected
        Dim bDTriggerEn As Integer             ' in, bool, set and get the digital trigger enable state, true/false
        Dim nDTriggerDir As Integer            ' in, set and get the sort of digital edge, rising edge/falling edge
        Dim bATriggerEn As Integer             ' in, set and get the analog trigger enable
        Dim nATriggerDir As Integer            ' in, set and get the sort of analog edge, any edge/rising edge/falling edge
        'USB5622E_AI_TRIGDIR_FALLING
        'USB5622E_AI_TRIGDIR_RISING
        'USB5622E_AI_TRIGDIR_CHANGE
        Dim fTriggerLevel As Single            ' in, for analog trigger source. Value in volt and range checked.
        Dim nTriggerSens As Integer            ' in, set and get the sensitivity of the analog trigger.
        '      0x00 - perfect trigger
        '      your code not zero  (It is a unkown process.)
        Dim nDelaySamps As Integer
        ''' <summary>
        ''' The trailing reserved Integers end the structure at 488 bytes; keep them even if they
        ''' are never set.
        ''' </summary>
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer              ' for SpecificDevianceClass.
        Dim nReserved4 As Integer              ' for SpecificDevianceClass.
        Dim nReserved5 As Integer              ' for SpecificDevianceClass.
        Dim nReserved6 As Integer              ' for SpecificDevianceClass.        

    End Structure

    ''' <summary>
    ''' 40 bytes: three Doubles at offsets 0, 8 and 16, then four Integers.
    ''' </summary>
    Public Structure USB5622E_AI_SAMP_RATE_INFO
        Dim fMaxRate As Double                 ' in, Hz, get the max sampling rate formula:
        Dim fMinRate As Double                 ' in, Hz, get the min sampling rate formula:
        Dim fTimerBase As Double               ' in, get the base frequency.
        Dim nDivideMode As Integer             ' in, get the mode of the divide setting way, 32 bits:
        Dim nRateType As Integer               ' in, get the type of the sampling clock : internal clock/external clock
        Dim nReserved0 As Integer              ' Reserved for further expansion
        Dim nReserved1 As Integer              ' Reserved for further expansion
    End Structure

    ''' <summary>
    ''' nReserved0 pads nSampleGain to 8 bytes, so fAmpFactor sits at offset 8 where a Double is
    ''' aligned. The description bytes fill 16 to 32, and four Integers close the 48-byte structure.
    ''' </summary>
    Public Structure USB5622E_AI_VOLT_GAIN_INFO
        Dim nSampleGain As Integer             ' in, see "PROGRAMMABLE GAIN SETTING",
        ' if Diff is used, the sample gain factor is fixed to be 0.2
        Dim nReserved0 As Integer              ' in, for 16bit alignment
        Dim fAmpFactor As Double               ' out, real gain factor
        ''' <summary>
        ''' strDesc0 to strDesc15 are sixteen inline bytes, read in field order. A String field
        ''' would marshal as a pointer, not as bytes stored in the structure.
        ''' </summary>
        Dim strDesc0 As Byte       'out, string
        Dim strDesc1 As Byte       'out, string
        Dim strDesc2 As Byte       'out, string
        Dim strDesc3 As Byte       'out, string
        Dim strDesc4 As Byte       'out, string
        Dim strDesc5 As Byte       'out, string
        Dim strDesc6 As Byte       'out, string
        Dim strDesc7 As Byte       'out, string
        Dim strDesc8 As Byte       'out, string
        Dim strDesc9 As Byte       'out, string
        Dim strDesc10 As Byte       'out, string
        Dim strDesc11 As Byte       'out, string
        Dim strDesc12 As Byte       'out, string
        Dim strDesc13 As Byte       'out, string
        Dim strDesc14 As Byte       'out, string
        Dim strDesc15 As Byte       'out, string
        Dim nReserved1 As Integer              ' in, for 16bit alignment
        Dim nReserved2 As Integer              ' in, for 16bit alignment
        Dim nReserved3 As Integer              ' in, for 16bit alignment
        Dim nReserved4 As Integer              ' in, for 16bit alignment
    End Structure

    ''' <summary>
    ''' 112 bytes. nReserved0 brings fMaxVolt to offset 8, the seven Doubles fill 8 to 64, the
    ''' description bytes 64 to 80, and eight Integers 80 to 112. The AI scale functions take this
    ''' by reference, together with the gain info.
    ''' </summary>
    Public Structure USB5622E_AI_VOLT_RANGE_INFO
        Dim nSampleRange As Integer            ' in, Used, Range values defined above
        Dim nReserved0 As Integer              ' in, for 16bit alignment
        Dim fMaxVolt As Double                 ' in, maximum voltage in this range
        Dim fMinVolt As Double                 ' in, minimum voltage in this range
        Dim fAmplitude As Double               ' in, fAmplitude=(fMaxVolt - fMinVolt)
        Dim fHalfOfAmp As Double               ' in, half of fAmplitude
        ''' <summary>
        ''' Worked example by the formulas here for USB5622E_AI_SAMPRANGE_N10_P10V with 12-bit
        ''' codes. fAmplitude is 20 and fHalfOfAmp is 10. nCodeCount is 4096, so fCodeWidth is
        ''' 20/4095, about 4.88 mV. fOffsetCode is -10/0.004884, about -2047.5.
        ''' </summary>
        Dim fCodeWidth As Double               ' in, fCodeWidth=Amplitude/(2^vin_bit-1))
        Dim fOffsetVolt As Double              ' in, fOffsetVolt=(fMinVoltage)
        Dim fOffsetCode As Double              ' in, fOffsetCode=(vOffsetVolt/fCodeWidth)
        ''' <summary>
        ''' Sixteen inline bytes, read in field order from strDesc0 to strDesc15.
        ''' </summary>
        Dim strDesc0 As Byte       'out, string
        Dim strDesc1 As Byte       'out, string
        Dim strDesc2 As Byte       'out, string
        Dim strDesc3 As Byte       'out, string
        Dim strDesc4 As Byte       'out, string
        Dim strDesc5 As Byte       'out, string
        Dim strDesc6 As Byte       'out, string
        Dim strDesc7 As Byte       'out, string
        Dim strDesc8 As Byte       'out, string
        Dim strDesc9 As Byte       'out, string
        Dim strDesc10 As Byte       'out, string
        Dim strDesc11 As Byte       'out, string
        Dim strDesc12 As Byte       'out, string
        Dim strDesc13 As Byte       'out, string
        Dim strDesc14 As Byte       'out, string
        Dim strDesc15 As Byte       'out, string
        Dim nPolarity As Integer               ' in, polarity bipolar or unipolar
        Dim nCodeCount As Integer              ' in, code numbers in this range,(2^vin_bit)
        Dim nMaxCode As Integer                ' in, maximum code in this range
        Dim nMinCode As Integer                ' in, minimum code in this range
        Dim nReserved1 As Integer              ' in, for 16bit alignment
        Dim nReserved2 As Integer              ' in, for 16bit alignment
        Dim nReserved3 As Integer              ' in, for 16bit alignment
        Dim nReserved4 As Integer              ' in, for 16bit alignment
    End Structure

    ''' <summary>
    ''' Six Integers fill offsets 0 to 24, so the 8-byte nSampsPerChanAcquired starts aligned at 24.
    ''' The structure is 72 bytes.
    ''' </summary>
    Public Structure USB5622E_AI_STATUS
        Dim bTaskDone As Integer               ' task done
        Dim bTriggered As Integer              ' task triggered
        Dim nTaskState As Integer              ' see 'ANALOG INPUT task state definition'              
        Dim nAvailSampsPerChan As Integer           ' available sample per channel
        Dim nMaxAvailSampsPerChan As Integer        ' maximum available sample per channel
        Dim nBufSampsPerChan As Integer        ' maximum buffer sample per channel
        ''' <summary>
        ''' Long is a signed 64-bit value. The AO status holds the same count as an unsigned ULong,
        ''' and under Option Strict On converting between the two needs an explicit CLng or CULng.
        ''' </summary>
        Dim nSampsPerChanAcquired As Long      ' samples per channel acquired
        Dim nHardOverflowCnt As Integer        ' buffer hard overflow count
        Dim nSoftOverflowCnt As Integer        ' buffer soft overflow count
        Dim nInitTaskCnt As Integer            ' task InitTaskCnt
        Dim nReleaseTaskCnt As Integer         ' task ReleaseTaskCnt
        Dim nStartTaskCnt As Integer           ' task start count
        Dim nStopTaskCnt As Integer            ' task stop count
        Dim nTransRate As Integer              ' in bps.
        Dim nReserved0 As Integer              ' Reserved for further expansion
        Dim nReserved1 As Integer              ' Reserved for further expansion
        Dim nReserved2 As Integer              ' Reserved for further expansion
    End Structure

    '===================Analog output structure==========================
    Public Structure USB5622E_AO_CH_PARAM
        ''' <summary>
        ''' 24 bytes per AO channel slot. USB5622E_AO_PARAM holds two, one per
        ''' USB5622E_AO_MAX_CHANNELS.
        ''' </summary>
        Dim bChannelEn As Integer               ' out, true if the channel can work.
        Dim nSampleRange As Integer            ' in, USB5622E_AO_SAMPRANGE_XX
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
    End Structure

    Public Structure USB5622E_AO_MAIN_INFO
        Dim nChannelCount As Integer
        Dim nSampRangeCount As Integer         ' out, get the count of range
        Dim nSampGainCount As Integer          ' out, get the count of sample gain
        Dim nCouplingCount As Integer          ' out, get the count of coupling
        Dim nImpedanceCount As Integer         ' out, get the count of impedance
        Dim nDepthOfMemory As Integer
        Dim nSampResolution As Integer
        Dim nSampCodeCount As Integer          ' out, get the code count = 2^sample resolution
        Dim nTrigLvlResolution As Integer           ' out, resolution of trig level.
        Dim nTrigLvlCodeCount As Integer            ' out, code count of trig level.
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
    End Structure

    ''' <summary>
    ''' 128 bytes. The two channel slots fill 0 to 48 and nSampleMode and nSampsPerChan fill 48 to
    ''' 56, so fSampleRate starts aligned at 56. Removing a slot would misalign it.
    ''' </summary>
    Public Structure USB5622E_AO_PARAM
        Dim CHParam0 As USB5622E_AO_CH_PARAM
        Dim CHParam1 As USB5622E_AO_CH_PARAM
        Dim nSampleMode As Integer             ' in, USB5622E_AO_SAMPMODE_XX
        ' in, samples per channel
        Dim nSampsPerChan As Integer           ' If go on transferring, the AO continues output endless loop
        ' ignore this parameter if output mode is ONE_DEMAND.
        Dim fSampleRate As Double
        ' the valid range of sample rate that client can set is depend on the number of channels in using.  
        ' You should read the min and max rate value by using the GetSampRateInfo(double &rateMin, double &rateMax) function 
        ' before you is the sample rate and the rate range that the hardware can product.
        Dim nClockSource As Integer            ' in, USB5622E_AO_CLKSRC_LOCAL,or USB5622E_AO_CLKSRC_CLKIN
        Dim bClockOutput As Integer            ' in, set and get the bool clock output status

        Dim bRegenModeEn As Integer     ' in, reset or not reset the pointer of the output ring buffer to kick off the data previously output and to output 
        'the data newly written into ring buffer.
        Dim nReserved0 As Integer     ' only for alignment.
        Dim bDTriggerEn As Integer             ' in, bool, set and get the digital trigger enable state, true/false
        Dim nDTriggerDir As Integer            ' in, set and get the sort of digital edge, rising edge/falling edge
        Dim bATriggerEn As Integer             ' in, set and get the analog trigger enable
        Dim nATriggerDir As Integer            ' in, set and get the sort of analog edge, any edge/rising edge/falling edge
        'USB5622E_AO_TRIGDIR_FALLING
        'USB5622E_AO_TRIGDIR_RISING
        'USB5622E_AO_TRIGDIR_CHANGE
        Dim fTriggerLevel As Single            ' in, for analog trigger source. Value in volt and range checked.
        Dim nTriggerSens As Integer            ' in, set and get the sensitivity of the analog trigger.
        '      0x00 - perfect trigger
        '      your code not zero   
        Dim nDelaySamps As Integer

        ''' <summary>
        ''' The reserved tail keeps the structure at 128 bytes.
        ''' </summary>
        Dim nReserved1 As Integer           'for the user/project specific data, not for AD device
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
        Dim nReserved4 As Integer
        Dim nReserved5 As Integer
    End Structure

    Public Structure USB5622E_AO_SAMP_RATE_INFO
        Dim fMaxRate As Double                 ' in, Hz, get the max sampling rate 
        Dim fMinRate As Double                 ' in, Hz, get the min sampling rate
        Dim fTimerBase As Double               ' in, get the base frequency.
        Dim nDivideMode As Integer             ' in, get the mode of the divide setting way, 32 bits:
        Dim nRateType As Integer               ' in, get the type of the sampling clock : internal clock/external clock
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
    End Structure

    ''' <summary>
    ''' Six Integers fill 0 to 24, so the ULong count starts aligned at 24. Twelve Integers follow,
    ''' for 80 bytes in all.
    ''' </summary>
    Public Structure USB5622E_AO_STATUS
        Dim bTaskDone As Integer           ' task state                 
        '                                   TRUE: Task Done.
        Dim bTriggered As Integer          ' task triggered
        '                                   TRUE: task has triggered.
        '                                   FALSE: task hasn't triggered.
        Dim nTaskState As Integer          ' current task state, see "COMMAND TASK STATE" constant definition                 
        Dim nAvailSampsPerChan As Integer       ' available samples per channel
        Dim nMaxAvailSampsPerChan As Integer    ' maximum available sample per channel
        Dim nBufSampsPerChan As Integer    ' output buffer samples per channel
        ''' <summary>
        ''' Unsigned 64-bit, 0 to 18446744073709551615.
        ''' </summary>
        Dim nSampsPerChanAcquired As ULong  ' updated samples per channel 
        Dim nHardUnderflowCnt As Integer   ' hard underflow count
        Dim nSoftUnderflowCnt As Integer   ' soft underflow count
        Dim nInitTaskCnt As Integer        ' task InitTask count
        Dim nReleaseTaskCnt As Integer     ' task ReleaseTask count
        Dim nStartTaskCnt As Integer       ' task start count
        Dim nStopTaskCnt As Integer        ' task stop count
        Dim nTransRate As Integer               ' in bps.
        Dim nReserved0 As Integer          ' Reserved for further expansion
        Dim nReserved1 As Integer          ' Reserved for further expansion
        Dim nReserved2 As Integer          ' Reserved for further expansion
        Dim nReserved3 As Integer          ' Reserved for further expansion
        Dim nReserved4 As Integer          ' Reserved for further expansion
    End Structure

    ''' <summary>
    ''' Same 112-byte layout as USB5622E_AI_VOLT_RANGE_INFO, but a distinct type. The AO scale
    ''' functions take only this structure and no gain info.
    ''' </summary>
    Public Structure USB5622E_AO_VOLT_RANGE_INFO
        Dim nSampleRange As Integer            ' in, Used, Range values defined above
        Dim nReserved0 As Integer              ' in, for 16bit alignment
        Dim fMaxVolt As Double                 ' in, maximum voltage in this range
        Dim fMinVolt As Double                 ' in, minimum voltage in this range
        Dim fAmplitude As Double               ' in, fAmplitude=(fMaxVolt - fMinVolt)
        Dim fHalfOfAmp As Double               ' in, half of fAmplitude
        Dim fCodeWidth As Double               ' in, fCodeWidth=Amplitude/(2^vin_bit-1))
        Dim fOffsetVolt As Double              ' in, fOffsetVolt=(fMaxVoltage)
        Dim fOffsetCode As Double              ' in, fOffsetCode=(vOffsetVolt/fCodeWidth)
        ''' <summary>
        ''' Sixteen inline bytes, read in field order from strDesc0 to strDesc15.
        ''' </summary>
        Dim strDesc0 As Byte       'out, string
        Dim strDesc1 As Byte       'out, string
        Dim strDesc2 As Byte       'out, string
        Dim strDesc3 As Byte       'out, string
        Dim strDesc4 As Byte       'out, string
        Dim strDesc5 As Byte       'out, string
        Dim strDesc6 As Byte       'out, string
        Dim strDesc7 As Byte       'out, string
        Dim strDesc8 As Byte       'out, string
        Dim strDesc9 As Byte       'out, string
        Dim strDesc10 As Byte       'out, string
        Dim strDesc11 As Byte       'out, string
        Dim strDesc12 As Byte       'out, string
        Dim strDesc13 As Byte       'out, string
        Dim strDesc14 As Byte       'out, string
        Dim strDesc15 As Byte       'out, string
        Dim nPolarity As Integer               ' in, polarity bipolar or unipolar
        Dim nCodeCount As Integer              ' in, code numbers in this range,(2^vin_bit)
        Dim nMaxCode As Integer                ' in, maximum code in this range
        Dim nMinCode As Integer                ' in, minimum code in this range
        Dim nReserved1 As Integer              ' for 16bit alignment
        Dim nReserved2 As Integer              ' for 16bit alignment
        Dim nReserved3 As Integer              ' for 16bit alignment
        Dim nReserved4 As Integer              ' for 16bit alignment
    End Structure

    '===================Counter structure==========================
    Public Structure USB5622E_CTR_PARAM
        ''' <summary>
        ''' 24 bytes in all. nInitValue is a signed 32-bit Integer.
        ''' </summary>
        Dim nGateMode As Integer               ' in,  USB5622E_CTR_GATEMODE_XX
        Dim nInitValue As Integer              ' in, init value
        Dim nReserved0 As Integer
        Dim nReserved1 As Integer
        Dim nReserved2 As Integer
        Dim nReserved3 As Integer
    End Structure

    '===================DEV function==========================
    Declare Ansi Function USB5622E_DEV_CreateA Lib "USB5622E" (ByRef strIPAddr As String, ByVal nSendTimeout As Integer, ByVal nRecvTimeout As Integer) As IntPtr

    ''' <summary>
    ''' The handle from USB5622E_DEV_CreateA is the hDevice passed here and to the calls below.
    ''' Declare loads USB5622E.dll on the first call, so a missing library shows up as
    ''' DllNotFoundException then rather than at startup. Each Boolean result is marshaled from a
    ''' 4-byte BOOL, and any nonzero value reads as True. The structures hold only numeric fields,
    ''' so they are blittable and ByRef passes the caller's own variable to the driver.
    ''' </summary>
    Declare Ansi Function USB5622E_DEV_Release Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    '===================Analog input function================
    'The driver client calls this function to initializes a task for analog input conversion.
    Declare Ansi Function USB5622E_AI_InitTask Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAIParam As USB5622E_AI_PARAM, ByRef pSampEvent As IntPtr) As Boolean

    'The driver client calls this function to start the background running of this task.
    Declare Ansi Function USB5622E_AI_StartTask Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to send a software trigger signal to target task, no need response of target device.
    Declare Ansi Function USB5622E_AI_SendSoftTrig Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to get the status of target task.
    Declare Ansi Function USB5622E_AI_GetStatus Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAIStatus As USB5622E_AI_STATUS) As Boolean

    'The driver client calls this function to wait the end of target task or all of analog input tasks.
    'check whether the task has been completed.针对某通道完成AD转换后或有效采样完成
    'Timeout in ms. Using infinite number if never timeout
    Declare Ansi Function USB5622E_AI_WaitUntilTaskDone Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal fTimeout As Double) As Boolean

    'The driver client calls this function to read the converted voltage data from device buffer.
    Declare Ansi Function USB5622E_AI_ReadAnalog Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal fAnlgArray As Double(), ByVal nReadSampsPerChan As Integer,
                                                                 ByRef pSampsPerChanRead As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean

    'The driver client calls this function to read the converted integer data from device buffer.
    Declare Ansi Function USB5622E_AI_ReadBinary Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nBinArray As UShort(), ByVal nReadSampsPerChan As Integer,
                                                                 ByRef pSampsPerChanRead As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean

    'The driver client calls this function to stop the running target task background.
    Declare Ansi Function USB5622E_AI_StopTask Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to release the target task.
    Declare Ansi Function USB5622E_AI_ReleaseTask Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to get the parameter of the analog input sub-system.
    Declare Ansi Function USB5622E_AI_GetMainInfo Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pMainInfo As USB5622E_AI_MAIN_INFO) As Boolean

    'The driver client calls this function to get the parameter of the indexed range.
    Declare Ansi Function USB5622E_AI_GetVoltRangeInfo Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer, ByVal nSampleRange As Integer, ByRef pRangeInfo As USB5622E_AI_VOLT_RANGE_INFO) As Boolean

    ''' <summary>
    ''' The AI scale functions take this gain info alongside the range info. The nSampleGain asked
    ''' for here should therefore match the code set for that channel in USB5622E_AI_CH_PARAM.
    ''' </summary>
    Declare Ansi Function USB5622E_AI_GetVoltGainInfo Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer, ByVal nSampleGain As Integer, ByRef pGainInfo As USB5622E_AI_VOLT_GAIN_INFO) As Boolean
    'The driver client calls this function to get the sample rate information based on clock source and channel count.
    Declare Ansi Function USB5622E_AI_GetRateInfo Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pRateInfo As USB5622E_AI_SAMP_RATE_INFO) As Boolean

    'The driver client calls this function to convert the integer data to voltage.
    Declare Ansi Function USB5622E_AI_ScaleBinToVolt Lib "USB5622E" (ByRef pRangeInfo As USB5622E_AI_VOLT_RANGE_INFO, ByRef pGainInfo As USB5622E_AI_VOLT_GAIN_INFO,
                                                                     ByVal fVoltArray As Double(), ByVal nBinArray As UShort(), ByVal nScaleSamps As Integer,
                                                                     ByRef pSampsScaled As Integer) As Boolean

    'The driver client calls this function to convert the voltage to integer data.
    Declare Ansi Function USB5622E_AI_ScaleVoltToBin Lib "USB5622E" (ByRef pRangeInfo As USB5622E_AI_VOLT_RANGE_INFO, ByRef pGainInfo As USB5622E_AI_VOLT_GAIN_INFO,
                                                                     ByVal nBinArray As UShort(), ByVal fVoltArray As Double(), ByVal nScaleSamps As Integer,
                                                                     ByRef pSampsScaled As Integer) As Boolean

    'The driver client calls this function to verify whether the AI parameter can be used or not.
    Declare Ansi Function USB5622E_AI_VerifyParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAIParam As USB5622E_AI_PARAM) As Boolean

    'The driver client calls this function to load parameter from the target task into a variable.
    Declare Ansi Function USB5622E_AI_LoadParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAIParam As USB5622E_AI_PARAM) As Boolean

    'The driver client calls this function to save parameter into the target task from a variable.
    Declare Ansi Function USB5622E_AI_SaveParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAIParam As USB5622E_AI_PARAM) As Boolean

    'The driver client calls this function to reset parameter of the target task to the default value of the device produced in factory.
    Declare Ansi Function USB5622E_AI_ResetParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAIParam As USB5622E_AI_PARAM) As Boolean

    '===================Analog output function================
    'The driver client calls this function to initializes a task for analog output conversion.
    Declare Ansi Function USB5622E_AO_InitTask Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAOParam As USB5622E_AO_PARAM, ByRef pSampEvent As IntPtr) As Boolean

    'The driver client calls this function to start the background running of this task.
    Declare Ansi Function USB5622E_AO_StartTask Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to send a software trigger signal to target task.
    Declare Ansi Function USB5622E_AO_SendSoftTrig Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to get the status of target task.
    Declare Ansi Function USB5622E_AO_GetStatus Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAOStatus As USB5622E_AO_STATUS) As Boolean

    'The driver client calls this function to wait the end of target task.
    Declare Ansi Function USB5622E_AO_WaitUntilTaskDone Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal fTimeout As Double) As Boolean

    'The driver client calls this function to write the analog data to device buffer directly.
    Declare Ansi Function USB5622E_AO_WriteAnalog Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal fAnlgArray As Double(), ByVal nWriteSampsPerChan As Integer,
                                                                  ByRef pSampsPerChanWritten As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean

    'The driver client calls this function to write the integer data to device buffer directly.
    Declare Ansi Function USB5622E_AO_WriteBinary Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nBinArray As UShort(), ByVal nWriteSampsPerChan As Integer,
                                                                  ByRef pSampsPerChanWritten As Integer, ByRef pAvailSampsPerChan As Integer, ByVal fTimeout As Double) As Boolean

    'The driver client calls this function to readback the analog output data from the AO hardware.
    Declare Ansi Function USB5622E_AO_ReadbackAnalog Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal fAnlgArray As Double()) As Boolean

    'The driver client calls this function to readback the binary output data from the AO hardware.
    Declare Ansi Function USB5622E_AO_ReadbackBinary Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nBinArray As UShort()) As Boolean

    'The driver client calls this function to stop the running target task.
    Declare Ansi Function USB5622E_AO_StopTask Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to release the target task.
    Declare Ansi Function USB5622E_AO_ReleaseTask Lib "USB5622E" (ByVal hDevice As IntPtr) As Boolean

    'The driver client calls this function to get the parameter of the analog output sub-system.
    Declare Ansi Function USB5622E_AO_GetMainInfo Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pMainInfo As USB5622E_AO_MAIN_INFO) As Boolean

    'The driver client calls this function to get the parameter of the indexed range.
    Declare Ansi Function USB5622E_AO_GetRangeInfo Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer, ByVal nSampleRange As Integer, ByRef pRangeInfo As USB5622E_AO_VOLT_RANGE_INFO) As Boolean

    'The driver client calls this function to get the sample rate information based on clock source and channel count.
    Declare Ansi Function USB5622E_AO_GetRateInfo Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pRateInfo As USB5622E_AO_SAMP_RATE_INFO) As Boolean

    'The driver client calls this function to convert the integer data to voltage.
    Declare Ansi Function USB5622E_AO_ScaleBinToVolt Lib "USB5622E" (ByRef pRangeInfo As USB5622E_AO_VOLT_RANGE_INFO, ByVal fVoltArray As Double(),
                                                                     ByVal nBinArray As UShort(), ByVal nScaleSamps As Integer, ByRef pSampsScaled As Integer) As Boolean

    'The driver client calls this function to convert the voltage to integer data.
    Declare Ansi Function USB5622E_AO_ScaleVoltToBin Lib "USB5622E" (ByRef pRangeInfo As USB5622E_AO_VOLT_RANGE_INFO, ByVal nBinArray As UShort(), ByVal fVoltArray As Double(),
                                                                     ByVal nScaleSamps As Integer, ByRef pSampsScaled As Integer) As Boolean

    'The driver client calls this function to verify whether the AO parameter can be used or not.
    Declare Ansi Function USB5622E_AO_VerifyParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAOParam As USB5622E_AO_PARAM) As Boolean

    'The driver client calls this function to load parameter from the target task into a variable.
    Declare Ansi Function USB5622E_AO_LoadParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAOParam As USB5622E_AO_PARAM) As Boolean

    'The driver client calls this function to save parameter into the target task from a variable.
    Declare Ansi Function USB5622E_AO_SaveParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAOParam As USB5622E_AO_PARAM) As Boolean

    'The driver client calls this function to reset parameter of the target task to the dafault value of the device produced in factory.
    Declare Ansi Function USB5622E_AO_ResetParam Lib "USB5622E" (ByVal hDevice As IntPtr, ByRef pAOParam As USB5622E_AO_PARAM) As Boolean

    '===================Counter function================
    Declare Ansi Function USB5622E_CTR_InitTask Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer, ByRef pCTRParam As USB5622E_CTR_PARAM) As Boolean
    ''' <summary>
    ''' Every counter call names its channel, so each counter is set up, started, stopped and
    ''' released on its own.
    ''' </summary>
    Declare Ansi Function USB5622E_CTR_StartTask Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer) As Boolean
    ''' <summary>
    ''' The count comes back as a signed 32-bit Integer through the ByRef argument.
    ''' </summary>
    Declare Ansi Function USB5622E_CTR_ReadCounter Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer, ByRef pCountVal As Integer) As Boolean
    Declare Ansi Function USB5622E_CTR_StopTask Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer) As Boolean
    Declare Ansi Function USB5622E_CTR_ReleaseTask Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nChannel As Integer) As Boolean

    '===================Digital interface function================
    Declare Ansi Function USB5622E_DIO_ReadPort Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nPort As Integer, ByRef pPortData As Integer) As Boolean
    ''' <summary>
    ''' nPort is USB5622E_DIO_PORT0 or USB5622E_DIO_PORT1; the port value is passed as a whole
    ''' Integer.
    ''' </summary>
    Declare Ansi Function USB5622E_DIO_WritePort Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nPort As Integer, ByVal nPortData As Integer) As Boolean
    ''' <summary>
    ''' No length travels with bLineDataArray. The Integer array is pinned and passed as a pointer
    ''' to its first element, so allocate at least USB5622E_DIO_PORT0_MAX_LINES (8) elements for
    ''' either port.
    ''' </summary>
    Declare Ansi Function USB5622E_DIO_ReadLines Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nPort As Integer, ByVal bLineDataArray As Integer()) As Boolean
    ''' <summary>
    ''' As with ReadLines, the driver gets no length, so the array needs at least 8 elements.
    ''' </summary>
    Declare Ansi Function USB5622E_DIO_WriteLines Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nPort As Integer, ByVal bLineDataArray As Integer()) As Boolean
    ''' <summary>
    ''' pLineData is written back through ByRef as a 4-byte Integer.
    ''' </summary>
    Declare Ansi Function USB5622E_DIO_ReadLine Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nPort As Integer, ByVal nLine As Integer, ByRef pLineData As Integer) As Boolean
    ''' <summary>
    ''' bLineData is a 4-byte Integer flag, matching the element type of the line arrays.
    ''' </summary>
    Declare Ansi Function USB5622E_DIO_WriteLine Lib "USB5622E" (ByVal hDevice As IntPtr, ByVal nPort As Integer, ByVal nLine As Integer, ByVal bLineData As Integer) As Boolean
End Module
End Namespace
