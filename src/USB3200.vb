Imports System.Runtime.InteropServices


Namespace Sys
    ''' <summary>
    ''' Every entry point uses Declare, so Boolean parameters and results marshal as 4-byte Win32
    ''' BOOL values, and any nonzero return reads as True. Ansi has no effect here because no
    ''' signature takes a string.
    ''' </summary>
    Module USB3200

        'Device
        Public Declare Ansi Function USB3200_DEV_Create Lib "USB3200" (ByVal nDeviceIdx As UInt32, ByVal bUsePhysIdx As Boolean) As IntPtr
        Public Declare Ansi Function USB3200_DEV_GetCount Lib "USB3200" () As UInt32
        Public Declare Ansi Function USB3200_DEV_GetSpeed Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pSpeed As UInt32) As Boolean
        Public Declare Ansi Function USB3200_DEV_GetCurrentIdx Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pLgcIdx As UInt32, ByRef pPhysIdx As UInt32) As Boolean
        Public Declare Ansi Function USB3200_DEV_Release Lib "USB3200" (ByVal hDevice As IntPtr) As Boolean

        ''' <summary>
        ''' USB3200_AI_PARAM holds exactly this many channel blocks, CHParam0 to CHParam7, so a
        ''' larger count has nowhere to go.
        ''' </summary>
        Public Const USB3200_MAX_AI_CHANNELS = 8                 'Maximum AI Channel Count
        Public Const USB3200_MAX_DIO_CHANNELS = 4                'Maximum DIO Channel Count

        'AD
        Public Const USB3200_AI_SAMPGAIN_1MULT = &H0          '1 Times Multiplier
        ''' <summary>
        ''' These are mode codes, not the multipliers themselves. For example, code 3 selects 8
        ''' times.
        ''' </summary>
        Public Const USB3200_AI_SAMPGAIN_2MULT = &H1          '2 Times Multiplier
        Public Const USB3200_AI_SAMPGAIN_4MULT = &H2          '4 Times Multiplier
        Public Const USB3200_AI_SAMPGAIN_8MULT = &H3          '8 Times Multiplier

        Public Const USB3200_AI_REFGND_RSE = &H0              'Referenced Single Ended
        Public Const USB3200_AI_REFGND_NRSE = &H1             'Non-Referenced Single Ended
        Public Const USB3200_AI_REFGND_DIFF = &H2             'Differential

        Public Const USB3200_AI_SAMPMODE_ONE_DEMAND = &H0     'On Demand (software-trig)
        Public Const USB3200_AI_SAMPMODE_CONTINUOUS = &H1     'Continuous Sample

        Public Const USB3200_AI_TRIGTYPE_EDGE = &H0           'Edge Trigger Type
        Public Const USB3200_AI_TRIGTYPE_LEVEL = &H1          'Level Trigger Type

        Public Const USB3200_AI_TRIGDIR_FALLING = &H0         'Falling Trigger Direction
        Public Const USB3200_AI_TRIGDIR_RISING = &H1          'Rising Trigger Direction
        Public Const USB3200_AI_TRIGDIR_CHANGING = &H2        'Changing Trigger Direction

        'USB-3202/3203/3204/etc.
        'Currently supported devices:
        '  USB-3202: RANGE4
        '  USB-3203: RANGE0, RANGE1
        '  USB-3204: RANGE2, RANGE3
        '  USB-3205: RANGE3, RANGE4
        '  USB-3206: RANGE4
        Public Const USB3200_AI_SAMPRANGE_N10_P10V = &H0
        Public Const USB3200_AI_SAMPRANGE_N5_P5V = &H1
        Public Const USB3200_AI_SAMPRANGE_N2D5_P2D5V = &H2
        Public Const USB3200_AI_SAMPRANGE_0_P10V = &H3

        'Currently supported devices:
        '  USB-3204: CLKSRC_LOCAL, CLKSRC_CLKIN
        '  USB-3205: CLKSRC_LOCAL, CLKSRC_CLKIN
        '  USB-3206: CLKSRC_LOCAL, CLKSRC_CLKIN
        Public Const USB3200_AI_CLKSRC_LOCAL = &H0
        Public Const USB3200_AI_CLKSRC_CLKIN = &H1

        'Currently supported devices:
        '  USB-3206: BIPOLAR, UNIPOLAR
        Public Const USB3200_AI_POLAR_BIPOLAR = &H0
        Public Const USB3200_AI_POLAR_UNIPOLAR = &H1


        'CTR
        'Currently supported devices:
        '  USB-3205: PULSEDIR_FALLING, PULSEDIR_RISING
        Public Const USB3200_CTR_PULSEDIR_FALLING = 0
        Public Const USB3200_CTR_PULSEDIR_RISING = 1
        Public Const USB3200_CTR_PULSEDIR_CHANGE = 2

        'AI
        Public Declare Ansi Function USB3200_AI_InitParam Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3200_AI_PARAM, ByRef pSampEvent As IntPtr) As Boolean
        Public Declare Ansi Function USB3200_AI_Start Lib "USB3200" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Ansi Function USB3200_AI_SetForceTrig Lib "USB3200" (ByVal hDevice As IntPtr) As Boolean

        Public Declare Ansi Function USB3200_AI_GetStatus Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pAIStatus As USB3200_AI_STATUS) As Boolean

        Public Declare Ansi Function USB3200_AI_ClearBuffer Lib "USB3200" (ByVal hDevice As IntPtr) As Boolean

        ''' <summary>
        ''' This returns UInt32, unlike the one-shot reads that return Boolean, so do not test its
        ''' result as a success flag. The Double array is blittable and pinned for the call, so the
        ''' driver writes samples straight into it. Keep nSizePoints within the array length,
        ''' because the driver sees only the pointer.
        ''' </summary>
        Public Declare Ansi Function USB3200_AI_ContReadChannelsV Lib "USB3200" (ByVal hDevice As IntPtr, ByVal pVoltBuffer() As Double, ByVal nSizePoints As UInt32, ByRef pRetPoints As UInt32) As UInt32
        Public Declare Ansi Function USB3200_AI_ContReadChannels Lib "USB3200" (ByVal hDevice As IntPtr, ByVal pCodeBuffer() As UInt16, ByVal nSizePoints As UInt32, ByRef pRetPoints As UInt32) As UInt32

        ''' <summary>
        ''' The same pinning rule applies here: the driver fills the caller's array in place, so
        ''' nSizePoints must not exceed its length.
        ''' </summary>
        Public Declare Ansi Function USB3200_AI_OneReadChannelsV Lib "USB3200" (ByVal hDevice As IntPtr, ByVal pVoltBuffer() As Double, ByVal nSizePoints As UInt32, ByRef pRetPoints As UInt32) As Boolean
        Public Declare Ansi Function USB3200_AI_OneReadChannels Lib "USB3200" (ByVal hDevice As IntPtr, ByVal pCodeBuffer() As UInt16, ByVal nSizePoints As UInt32, ByRef pRetPoints As UInt32) As Boolean

        Public Declare Ansi Function USB3200_AI_Stop Lib "USB3200" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Ansi Function USB3200_AI_Release Lib "USB3200" (ByVal hDevice As IntPtr) As Boolean

        Public Declare Ansi Function USB3200_AI_SOneReadChannelsV Lib "USB3200" (ByVal hDevice As IntPtr, ByVal pVoltBuffer() As Double, ByVal nSizePoints As UInt32, ByRef pRetPoints As UInt32) As Boolean
        Public Declare Ansi Function USB3200_AI_VoltScale Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nSampleRange As UInt32, ByVal nSampleGain As UInt32, ByRef pVoltBuffer As Double, ByRef pCodeBuffer As UInt16, ByVal nSizePoints As UInt32, ByRef pRetPoints As UInt32) As Boolean

        Public Declare Ansi Function USB3200_AI_GetMainInfo Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pMainInfo As USB3200_AI_MAIN_INFO) As Boolean
        Public Declare Ansi Function USB3200_AI_GetRangeInfo Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByVal nSampleRange As UInt32, ByRef pRangeInfo As USB3200_AI_SAMP_RANGE_INFO) As Boolean
        Public Declare Ansi Function USB3200_AI_GetGainInfo Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByVal nSampleGain As UInt32, ByRef pGainInfo As USB3200_AI_SAMP_GAIN_INFO) As Boolean
        Public Declare Ansi Function USB3200_AI_GetRateInfo Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pRateInfo As USB3200_AI_SAMP_RATE_INFO) As Boolean

        Public Declare Ansi Function USB3200_AI_VerifyParam Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3200_AI_PARAM) As Boolean
        Public Declare Ansi Function USB3200_AI_LoadParam Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3200_AI_PARAM) As Boolean
        Public Declare Ansi Function USB3200_AI_SaveParam Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3200_AI_PARAM) As Boolean
        Public Declare Ansi Function USB3200_AI_ResetParam Lib "USB3200" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3200_AI_PARAM) As Boolean

        'CTR
        Public Declare Ansi Function USB3200_CTR_InitParam Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByRef pCTRParam As USB3200_CTR_PARAM) As Boolean
        Public Declare Ansi Function USB3200_CTR_Start Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32) As Boolean
        Public Declare Ansi Function USB3200_CTR_ReadChannel Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByRef pCountVal As UInt32) As Boolean
        Public Declare Ansi Function USB3200_CTR_Stop Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32) As Boolean
        Public Declare Ansi Function USB3200_CTR_Release Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32) As Boolean

        'DIO
        Public Declare Ansi Function USB3200_DIO_InitParam Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByRef pDIOParam As USB3200_DIO_PARAM) As Boolean
        Public Declare Ansi Function USB3200_DIO_GetParam Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByRef pDIOParam As USB3200_DIO_PARAM) As Boolean

        ''' <summary>
        ''' The Byte array is pinned for the call, so line values the driver writes into it are
        ''' visible after return. The whole-port value comes back separately through pPortData.
        ''' </summary>
        Public Declare Ansi Function USB3200_DIO_ReadPort Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByRef pPortData As UInt32, ByVal bLineDataBuf As Byte()) As Boolean
        Public Declare Ansi Function USB3200_DIO_WritePort Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal pPortData As UInt32, ByVal bLineDataBuf As Byte()) As Boolean

        Public Declare Ansi Function USB3200_DIO_ReadLine Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal nLine As UInt32, ByRef pLineData As Byte) As Boolean
        Public Declare Ansi Function USB3200_DIO_WriteLine Lib "USB3200" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal nLine As UInt32, ByVal bLineData As Byte) As Boolean

        ''' <summary>
        ''' The port comes before the device handle here, the reverse of the other DIO calls. Keep
        ''' this order, or the two values arrive swapped.
        ''' </summary>
        Public Declare Ansi Function USB3200_DIO_Release Lib "USB3200" (ByVal nPort As UInt32, ByVal hDevice As IntPtr) As Boolean

        'Event
        Public Declare Ansi Function USB3200_EVENT_Create Lib "USB3200" () As IntPtr
        Public Declare Ansi Function USB3200_EVENT_Release Lib "USB3200" (ByVal hEvent As IntPtr) As Boolean


        '******************************************************* 
        ' Analog-Input Subsystem(AI) Structure
        '******************************************************* 
        Public Structure USB3200_AI_MAIN_INFO
            ''' <summary>
            ''' The driver fills this by reference, so field order and count must match the native
            ''' struct. It is twelve 4-byte Integers, 48 bytes in all.
            ''' </summary>
            Dim nChannelCount As Integer          'Total Channel Count of the Model
            Dim nSampRangeCount As Integer        'Total Sample-Range Count of the Model
            Dim nSampGainCount As Integer         'Total Sample Gain Count of the Model
            Dim nCouplingCount As Integer         'Total Coupling Type Count of the Model
            Dim nImpedanceCount As Integer        'Total Impedance Type Count of the Model
            Dim nDepthOfMemory As Integer         'Depth of Memory of the Model
            Dim nSampResolution As Integer        'Sample Resolution(Bits) of the Model
            Dim nSampCodeCount As Integer         'Total Sample Code Count of the Model
            Dim nTrigLvlResolution As Integer        'Trigger Resolution(Bits) of the Model
            Dim nTrigLvlCodeCount As Integer         'Total Trigger Level Code Count of the Model
            Dim nReserved0 As Integer
            Dim nReserved1 As Integer
        End Structure

        ''' <summary>
        ''' Layout is nSampleGain at 0, nReserved0 at 4, fAmpFactor at 8, then two Integers at 16
        ''' and 20, for 24 bytes. nReserved0 puts the Double on an 8-byte boundary with an explicit
        ''' field.
        ''' </summary>
        Public Structure USB3200_AI_SAMP_GAIN_INFO
            Dim nSampleGain As Integer      'Sample Gain-Mode
            Dim nReserved0 As Integer
            Dim fAmpFactor As Double
            Dim nReserved1 As Integer
            Dim nReserved2 As Integer
        End Structure

        ''' <summary>
        ''' Three Doubles sit at 0, 8 and 16, then four Integers from 24 to 36, for 40 bytes.
        ''' Reordering these would misplace every value the driver writes.
        ''' </summary>
        Public Structure USB3200_AI_SAMP_RATE_INFO
            Dim fMaxRate As Double
            Dim fMinRate As Double
            Dim fTimerBase As Double
            Dim nDivideMode As Integer
            Dim nReserved0 As Integer
            Dim nReserved1 As Integer
            Dim nReserved2 As Integer
        End Structure

        ''' <summary>
        ''' nSampleRange is at 0 and nReserved0 at 4. The five Doubles run from 8 to 40, nPolarity
        ''' is at 48 and nReserved1 at 52, for 56 bytes.
        ''' </summary>
        Public Structure USB3200_AI_SAMP_RANGE_INFO
            Dim nSampleRange As Integer     'Sample Voltage-Range
            Dim nReserved0 As Integer
            Dim fMaxVolt As Double
            Dim fMinVolt As Double
            Dim fAmplitude As Double
            Dim fHalfOfAmp As Double
            Dim fCodeWidth As Double
            Dim nPolarity As Integer
            Dim nReserved1 As Integer
        End Structure

        ''' <summary>
        ''' This is four Integers, 16 bytes. That size is repeated eight times inside
        ''' USB3200_AI_PARAM, so any change here moves every later field there.
        ''' </summary>
        Public Structure USB3200_AI_CH_PARAM
            Dim nChannel As Integer         'Sample Channel
            Dim nSampleGain As Integer      'Sample Gain-Mode
            Dim nRefGround As Integer       'Analog Reference Mode
            Dim nReserved0 As Integer
        End Structure

        ''' <summary>
        ''' This is passed by reference to the driver, so widths and order must match the native
        ''' layout exactly. Offsets are nSampleMode 0, nPointsPerChan 4, fSampleRate 8,
        ''' nSampChanCount 16, nReserved0 20 and CHParam0 24. Each channel block is 16 bytes, so
        ''' CHParam7 ends at 152.
        ''' </summary>
        Public Structure USB3200_AI_PARAM
            Dim nSampleMode As Integer
            Dim nPointsPerChan As Integer     '0-Unlimit
            Dim fSampleRate As Double
            Dim nSampChanCount As Integer     'Total sample channels
            Dim nReserved0 As Integer
            ''' <summary>
            ''' Eight named fields, rather than an array, keep the channel blocks inline. A plain
            ''' array field would hold a reference, not 128 bytes of data.
            ''' </summary>
            Dim CHParam0 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 0
            Dim CHParam1 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 1
            Dim CHParam2 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 2
            Dim CHParam3 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 3
            Dim CHParam4 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 4
            Dim CHParam5 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 5
            Dim CHParam6 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 6
            Dim CHParam7 As USB3200_AI_CH_PARAM         'Analog Channel Parameter 7
            Dim nGroupLoops As Integer
            Dim nGroupInterval As Integer
            ''' <summary>
            ''' The enable flags are Integer, not Boolean, so each one keeps the 4-byte width the
            ''' layout above depends on.
            ''' </summary>
            Dim bDTriggerEn As Integer        'Digital Trigger Enable
            Dim nDTriggerType As Integer      'Digital Trigger Type: USB3200_AI_TRIGTYPE_xxxx
            Dim nDTriggerDir As Integer       'Digital Trigger Direction: USB3200_AI_TRIGDIR_xxxx
            Dim bATriggerEn As Integer        'Analog Trigger Enable
            Dim nATriggerType As Integer      'Analog Trigger Type: USB3200_AI_TRIGTYPE_xxxx
            Dim nATriggerDir As Integer       'Analog Trigger Direction: USB3200_AI_TRIGDIR_xxxx
            Dim nATrigChannel As Integer      'Analog Trigger Channel
            ''' <summary>
            ''' This is a Single, 4 bytes wide. Making it Double would widen the field and shift
            ''' every member after it.
            ''' </summary>
            Dim fTriggerLevel As Single       'Analog Trigger Level
            Dim nTriggerSens As Integer       ' AD-Trigger Sensitivity, default is 0, and 1 ~ 100
            Dim nSampleRange As Integer
            Dim nClockSource As Integer
            Dim bClockOutput As Integer
            Dim nReserved1 As Integer
            Dim nReserved2 As Integer
            Dim nReserved3 As Integer
            Dim nReserved4 As Integer
        End Structure

        ''' <summary>
        ''' This is filled by USB3200_AI_GetStatus. It is twelve Integers, 48 bytes, so none may be
        ''' removed, including the reserved pair.
        ''' </summary>
        Public Structure USB3200_AI_STATUS
            Dim bSampling As Integer         'Status of Sampling-Task On-Going or Not
            Dim bTriggered As Integer        'Status of Trigger-Flag been triggered or not
            Dim nSampTaskState As Integer    'Sampling State, refer to USB3200_IOTASK_STATE_xxxx
            Dim nReadableSegments As Integer 'Total segments in readable state
            Dim nMaxReadableSegs As Integer  'Total segments in readable state since last read
            Dim nSampledSegments As Integer  'Total sampled segments since start, replacing by nSampledPointsLow
            Dim nUsableSegments As Integer   'Total usable segments on sample memory
            Dim nHardOverflowCnt As Integer
            Dim nSoftOverflowCnt As Integer
            Dim nTransRate As Integer        'Global transfer rate(unit: bytes/s)
            Dim nReserved0 As Integer        'Equal to nSampleState in USB2259
            Dim nReserved1 As Integer        'Previously named nSampledPointsHigh in USB2259
        End Structure
        '******************************************************* 
        ' Counter Input Subsystem(CTR) Structure
        '******************************************************* 
        Public Structure USB3200_CTR_PARAM
            ''' <summary>
            ''' This is six Integers, 24 bytes. bInitReset and bFullReset are Integer, not Boolean,
            ''' so they keep the 4-byte width.
            ''' </summary>
            Dim nPulseDir As Integer          'Application refer to USB3200_CTR_PULSEDIR_xxxx
            Dim bInitReset As Integer
            Dim bFullReset As Integer
            Dim nReserved0 As Integer
            Dim nReserved1 As Integer
            Dim nReserved2 As Integer
        End Structure
        '******************************************************* 
        ' Digital I/O Subsystem(DIO) Structure
        '******************************************************* 
        Public Structure USB3200_DIO_PARAM
            ''' <summary>
            ''' There is one Byte per DIO line, four in all, matching USB3200_MAX_DIO_CHANNELS. The
            ''' four Bytes fill exactly 4 bytes, so nReserved0 starts at offset 4 with no padding,
            ''' for 16 bytes total.
            ''' </summary>
            Dim bOutputEn0 As Byte
            Dim bOutputEn1 As Byte
            Dim bOutputEn2 As Byte
            Dim bOutputEn3 As Byte
            Dim nReserved0 As Integer
            Dim nReserved1 As Integer
            Dim nReserved2 As Integer
        End Structure

    End Module
End Namespace
