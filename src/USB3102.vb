Namespace Sys

    ''' <summary>
    ''' Every Declare here loads "USB3106" only on its first call, so a missing library or one of
    ''' the wrong bitness shows up then (DllNotFoundException or BadImageFormatException), not at
    ''' startup. Declare uses the Ansi character set and the platform default calling convention. A
    ''' Boolean return is marshaled as a 4-byte Win32 BOOL, where any nonzero value reads as True.
    ''' </summary>
    Friend Module USB3102

        ' ***************************************************************************
        ' Maximum channel count
        ' ***************************************************************************
        Public Const USB3106_AI_MAX_CHANNELS = 22
        Public Const USB3106_AO_MAX_CHANNELS = 2
        Public Const USB3106_DIO_MAX_PORTS = 2

        Public Const USB3106_DIO_PORT0_MAX_LINES = 8
        Public Const USB3106_DIO_PORT1_MAX_LINES = 4

        ' ***************************************************************************
        ' AI sample range
        ' ***************************************************************************
        Public Const USB3106_AI_SAMPRANGE_1MULT = 0
        Public Const USB3106_AI_SAMPRANGE_2MULT = 1
        Public Const USB3106_AI_SAMPRANGE_4MULT = 2
        Public Const USB3106_AI_SAMPRANGE_8MULT = 3

        ' ***************************************************************************
        ' AI referenced ground
        ' ***************************************************************************
        Public Const USB3106_AI_REFGND_RSE = 0      'Referenced single-ended
        Public Const USB3106_AI_REFGND_NRSE = 1     'Non-referenced single-ended
        Public Const USB3106_AI_REFGND_DIFF = 2     'Differential

        ' ***************************************************************************
        ' AI sample signal
        ' ***************************************************************************
        Public Const USB3106_AI_SAMPSIGNAL_AI = 0
        Public Const USB3106_AI_SAMPSIGNAL_0V = 1
        Public Const USB3106_AI_SAMPSIGNAL_2D5V = 2
        Public Const USB3106_AI_SAMPSIGNAL_N2D5V = 3
        Public Const USB3106_AI_SAMPSIGNAL_AO0 = 4
        Public Const USB3106_AI_SAMPSIGNAL_NAO0 = 5
        Public Const USB3106_AI_SAMPSIGNAL_AO1 = 6
        Public Const USB3106_AI_SAMPSIGNAL_NAO1 = 7

        ' ***************************************************************************
        ' AI sample range
        ' ***************************************************************************
        Public Const USB3106_AI_SAMPRANGE_N10_P10V = 0
        Public Const USB3106_AI_SAMPRANGE_N5_P5V = 1
        Public Const USB3106_AI_SAMPRANGE_N2D5_P2D5V = 2
        Public Const USB3106_AI_SAMPRANGE_0_P10V = 3

        ' ***************************************************************************
        ' AI sample mode
        ' ***************************************************************************
        Public Const USB3106_AI_SAMPMODE_ONE_DEMAND = 0         ' one_demand mode (reserved)
        ''' <summary>
        ''' Value 1 has no AI constant. The AO side uses it for USB3106_AO_SAMPMODE_ONE_HWTIMED.
        ''' </summary>
        Public Const USB3106_AI_SAMPMODE_FINITE = 2
        Public Const USB3106_AI_SAMPMODE_CONTINUOUS = 3

        ' ***************************************************************************
        ' AI clock source
        ' ***************************************************************************
        Public Const USB3106_AI_CLKSRC_LOCAL = 0
        Public Const USB3106_AI_CLKSRC_CLKIN = 1

        ' ***************************************************************************
        ' AI trigger direction
        ' ***************************************************************************
        Public Const USB3106_AI_TRIGDIR_FALLING = 0
        Public Const USB3106_AI_TRIGDIR_RISING = 1
        Public Const USB3106_AI_TRIGDIR_CHANGE = 2

        ' ***************************************************************************
        ' AI trigger polar
        ' ***************************************************************************
        Public Const USB3106_AI_POLAR_BIPOLAR = 0
        Public Const USB3106_AI_POLAR_UNIPOLAR = 1

        ' ***************************************************************************
        ' AO sample range
        ' ***************************************************************************
        Public Const USB3106_AO_SAMPRANGE_N10_P10V = 0

        ' ***************************************************************************
        ' AO sample mode
        ' ***************************************************************************
        Public Const USB3106_AO_SAMPMODE_ONE_DEMAND = 0     ' one_demand mode (reserved)
        Public Const USB3106_AO_SAMPMODE_ONE_HWTIMED = 1
        Public Const USB3106_AO_SAMPMODE_FINITE = 2
        Public Const USB3106_AO_SAMPMODE_CONTINUOUS = 3

        ' ***************************************************************************
        ' AO clock source
        ' ***************************************************************************
        Public Const USB3106_AO_CLKSRC_LOCAL = 0
        Public Const USB3106_AO_CLKSRC_CLKIN = 1

        ' ***************************************************************************
        ' AO trigger direction
        ' ***************************************************************************
        Public Const USB3106_AO_TRIGDIR_FALLING = 0
        Public Const USB3106_AO_TRIGDIR_RISING = 1
        Public Const USB3106_AO_TRIGDIR_CHANGE = 2

        ' ***************************************************************************
        ' AO trigger polar
        ' ***************************************************************************
        Public Const USB3106_AO_POLAR_BIPOLAR = 0
        Public Const USB3106_AO_POLAR_UNIPOLAR = 1

        ' ***************************************************************************
        ' CTR pulse direction
        ' ***************************************************************************
        Public Const USB3106_CTR_PULSEDIR_FALLING = 0
        Public Const USB3106_CTR_PULSEDIR_RISING = 1
        Public Const USB3106_CTR_PULSEDIR_CHANGE = 2


        ''' <summary>
        ''' A VB hex literal with the top bit set is read as two's complement, so as Integer this
        ''' value is -536870911, not 3758096385. A comparison against an unsigned or 64-bit value
        ''' must apply the same reinterpretation, or it will never match.
        ''' </summary>
        Public Const ERROR_NO_AVAILABLE_SAMPS As Integer = &HE0000001
        Public Const ERROR_TASK_FAIL As Integer = &HE0000002
        Public Const ERROR_RATE_OVER_RANGE As Integer = &HE0000003

        ''' <summary>
        ''' One AI channel slot of six UInt32 values, 24 bytes. VB structures default to sequential
        ''' layout, so field order and widths define what the library reads.
        ''' </summary>
        Public Structure USB3106_AI_CH_PARAM
            Dim nChannel As UInt32              ' Analog input voltage channel 0 ... 21
            Dim nSampleGain As UInt32           ' Reserved
            Dim nRefGround As UInt32            ' Reference ground mode
            Dim nReserved0 As UInt32            ' Reserved
            Dim nReserved1 As UInt32            ' Reserved
            Dim nReserved2 As UInt32            ' Reserved
        End Structure

        Public Structure USB3106_AI_MAIN_INFO
            Dim nChannelCount As UInt32         ' Analog channel count
            Dim nSampRangeCount As UInt32       ' Analog sample range count
            Dim nSampGainCount As UInt32        ' Reserved (set as 1)
            Dim nCouplingCount As UInt32        ' AC/DC coupling count (reserved)
            Dim nImpedanceCount As UInt32       ' Reserved (set as 1)
            Dim nDepthOfMemory As UInt32        ' Depth of memory (reserved)
            Dim nSampResolution As UInt32       ' Analog sample code resolution
            Dim nSampCodeCount As UInt32        ' The total analog sample code count
            Dim nTrigLvlResolution As UInt32    ' Analog trigger level resolution
            Dim nTrigLvlCodeCount As UInt32     ' The total analog trigger level code count
            Dim nReserved0 As UInt32            ' Reserved (set as 0)
            Dim nReserved1 As UInt32            ' Reserved (set as 0)
            Dim nReserved2 As UInt32            ' Reserved (set as 0)
            Dim nReserved3 As UInt32            ' Reserved (set as 0)
        End Structure

        ''' <summary>
        ''' Parameter block passed by reference to the AI task and parameter calls. Every Reserved
        ''' field must stay in place so that the fields after it keep their offsets.
        ''' </summary>
        Public Structure USB3106_AI_PARAM
            Dim nSampChanCount As UInt32                   ' No. of sampling channels
            ''' <summary>
            ''' The sixteen 24-byte slots take 384 bytes, and together with nSampChanCount they
            ''' place nSampleSignal at offset 388. Only sixteen channel entries can be described,
            ''' even though channel numbers reach 21.
            ''' </summary>
            Dim CHParam0 As USB3106_AI_CH_PARAM     ' Analog input channel configuration param.
            Dim CHParam1 As USB3106_AI_CH_PARAM
            Dim CHParam2 As USB3106_AI_CH_PARAM
            Dim CHParam3 As USB3106_AI_CH_PARAM
            Dim CHParam4 As USB3106_AI_CH_PARAM
            Dim CHParam5 As USB3106_AI_CH_PARAM
            Dim CHParam6 As USB3106_AI_CH_PARAM
            Dim CHParam7 As USB3106_AI_CH_PARAM
            Dim CHParam8 As USB3106_AI_CH_PARAM
            Dim CHParam9 As USB3106_AI_CH_PARAM
            Dim CHParam10 As USB3106_AI_CH_PARAM
            Dim CHParam11 As USB3106_AI_CH_PARAM
            Dim CHParam12 As USB3106_AI_CH_PARAM
            Dim CHParam13 As USB3106_AI_CH_PARAM
            Dim CHParam14 As USB3106_AI_CH_PARAM
            Dim CHParam15 As USB3106_AI_CH_PARAM
            Dim nSampleSignal As UInt32          ' Internal sample signal
            Dim nSampleRange As UInt32           ' Sample range
            Dim nReserved0 As UInt32             ' Reserved
            Dim nSampleMode As UInt32            ' Sample mode
            Dim nSampsPerChan As UInt32          ' Available sample count per channel
            ''' <summary>
            ''' Offset 388 plus five UInt32 fields gives 408, a multiple of 8, so this Double needs
            ''' no padding. Inserting or removing a single UInt32 above it would add 4 bytes of
            ''' padding and move every following field.
            ''' </summary>
            Dim fSampleRate As Double            ' Sample rate
            Dim nClockSource As UInt32           ' AI clock source
            Dim bClockOutput As UInt32           ' Enable clock output
            Dim nReserved1 As UInt32             ' Reserved
            Dim nReserved2 As UInt32             ' Reserved
            Dim bDTriggerEn As UInt32            ' Digital trigger enable
            Dim nDTriggerDir As UInt32           ' Digital trigger direction
            Dim bATriggerEn As UInt32            ' Analog trigger enable
            Dim nATriggerDir As UInt32           ' Analog trigger direction
            Dim nATrigChannel As UInt32          ' Analog trigger channel
            Dim fTriggerLevel As Single          ' Trigger level
            Dim nTriggerSens As UInt32           ' Trigger sensitivity
            Dim nDelaySamps As UInt32            ' Sample delay count
            Dim nReserved3 As UInt32             ' Reserved
            Dim nReserved4 As UInt32             ' Reserved
            Dim nReserved5 As UInt32             ' Reserved
            Dim nReserved6 As UInt32             ' Reserved
            Dim nReserved7 As UInt32             ' Reserved
            Dim nReserved8 As UInt32             ' Reserved
        End Structure

        Public Structure USB3106_AI_SAMP_RATE_INFO
            Dim fMaxRate As Double               ' Maximum sample rate
            Dim fMinRate As Double               ' Minimum sample rate
            Dim fTimerBase As Double             ' Base frequency for conversion clock
            ''' <summary>
            ''' The divide mode is stored as a UInt32 code, 0 or 1, not as a Boolean. Keep it 4
            ''' bytes wide so nRateType stays at its offset.
            ''' </summary>
            Dim nDivideMode As UInt32            ' Divide mode (0: Divide by Linear, 1: Divide by Power of 2)
            Dim nRateType As UInt32              ' Internal clock types (0:ADC, 1:Master Clock, 2:ECLK)
            Dim nReserved0 As UInt32             ' Reserved (set as 0)
            Dim nReserved1 As UInt32             ' Reserved (set as 0)
        End Structure

        Public Structure USB3106_AI_STATUS
            Dim bTaskDone As UInt32              ' Is task done?
            Dim bTriggered As UInt32             ' Is triggered?
            Dim nTaskState As UInt32             ' Indicates task state
            Dim nAvailSampsPerChan As UInt32     ' Samples per channel available
            Dim nMaxAvailSampsPerChan As UInt32  ' The size of the buffer where AI samples are stored
            Dim nBufSampsPerChan As UInt32       ' Internal buffer size
            ''' <summary>
            ''' Long is 64 bits in VB. After six UInt32 fields it starts at offset 24, which is
            ''' already 8-aligned. The AO status declares the same field as ULong, so only the sign
            ''' reading differs.
            ''' </summary>
            Dim nSampsPerChanAcquired As Long    ' Total AI samples per channel acquired
            Dim nHardOverflowCnt As UInt32       ' Hard overflow counts
            Dim nSoftOverflowCnt As UInt32       ' Soft overflow counts
            ''' <summary>
            ''' Comparing nInitTaskCnt with nReleaseTaskCnt, and nStartTaskCnt with nStopTaskCnt,
            ''' shows whether those calls have been made in pairs.
            ''' </summary>
            Dim nInitTaskCnt As UInt32           ' The calling counts of API USB3106_AI_InitTask
            Dim nReleaseTaskCnt As UInt32        ' The calling counts of API USB3106_AI_ReleaseTask
            Dim nStartTaskCnt As UInt32          ' The calling counts of API USB3106_AI_StartTask
            Dim nStopTaskCnt As UInt32           ' The calling counts of API USB3106_AI_StopTask
            Dim nTransRate As UInt32             ' The rate (Byte/s) of USB data transferring
            Dim nReserved0 As UInt32             ' Reserved
            Dim nReserved1 As UInt32             ' Reserved
            Dim nReserved2 As UInt32             ' Reserved
            Dim nReserved3 As UInt32             ' Reserved
            Dim nReserved4 As UInt32             ' Reserved
        End Structure

        ''' <summary>
        ''' The first two UInt32 fields take 8 bytes, so the seven Doubles start 8-aligned at offset
        ''' 8 and end at offset 64, where the string fields begin.
        ''' </summary>
        Public Structure USB3106_AI_VOLT_RANGE_INFO
            Dim nSampleRange As UInt32           ' Analog sample range
            Dim nReserved0 As UInt32             ' Reserved
            Dim fMaxVolt As Double               ' Maximum voltage value of the voltage range
            Dim fMinVolt As Double               ' Minimum voltage value of the voltage range
            Dim fAmplitude As Double             ' Amplitude value of the voltage range
            Dim fHalfOfAmp As Double             ' Amplitude value of half of the voltage range
            Dim fCodeWidth As Double             ' Width of one code
            Dim fOffsetVolt As Double            ' Offset voltage of the AI range related to bipolar range
            Dim fOffsetCode As Double            ' Offset code of analog input related to bipolar range
            ''' <summary>
            ''' None of the sixteen string fields carries a MarshalAs attribute, so each one is
            ''' marshaled as a pointer to a string, not as inline characters. These fields therefore
            ''' take 64 bytes in a 32-bit process and 128 bytes in a 64-bit one. nPolarity and every
            ''' later field shift with that, so keep their number and order.
            ''' </summary>
            Dim strDesc0 As String
            Dim strDesc1 As String
            Dim strDesc2 As String
            Dim strDesc3 As String
            Dim strDesc4 As String
            Dim strDesc5 As String
            Dim strDesc6 As String
            Dim strDesc7 As String
            Dim strDesc8 As String
            Dim strDesc9 As String
            Dim strDesc10 As String
            Dim strDesc11 As String
            Dim strDesc12 As String
            Dim strDesc13 As String
            Dim strDesc14 As String
            Dim strDesc15 As String
            Dim nPolarity As UInt32              ' The original polarity of AI input signal (bipolar or unipolar)
            Dim nCodeCount As UInt32             ' Total sample code count
            Dim nMaxCode As Integer              ' Maximum code
            Dim nMinCode As Integer              ' Minimum code
            Dim nReserved1 As UInt32             ' Reserved
            Dim nReserved2 As UInt32             ' Reserved
            Dim nReserved3 As UInt32             ' Reserved
            Dim nReserved4 As UInt32             ' Reserved
        End Structure

        Public Structure USB3106_AO_CH_PARAM
            Dim bChannelEn As UInt32        ' Channel enable
            Dim nSampleRange As UInt32      ' Sample range
            Dim nReserved0 As UInt32        ' Reserved
            Dim nReserved1 As UInt32        ' Reserved
            Dim nReserved2 As UInt32        ' Reserved
            Dim nReserved3 As UInt32        ' Reserved
        End Structure

        Public Structure USB3106_AO_MAIN_INFO
            Dim nChannelCount As UInt32         ' Analog channel count
            Dim nSampRangeCount As UInt32       ' Analog sample range count
            Dim nSampGainCount As UInt32        ' Reserved (set as 1)
            Dim nCouplingCount As UInt32        ' AC/DC coupling count (reserved)
            Dim nImpedanceCount As UInt32       ' Reserved (set as 1)
            Dim nDepthOfMemory As UInt32        ' Depth of memory (reserved)
            Dim nSampResolution As UInt32       ' Analog sample code resolution
            Dim nSampCodeCount As UInt32        ' The total analog sample code count
            Dim nTrigLvlResolution As UInt32    ' Analog trigger level resolution
            Dim nTrigLvlCodeCount As UInt32     ' The total analog trigger level code count
            Dim nReserved0 As UInt32            ' Reserved (set as 0)
            Dim nReserved1 As UInt32            ' Reserved (set as 0)
            Dim nReserved2 As UInt32            ' Reserved (set as 0)
            Dim nReserved3 As UInt32            ' Reserved (set as 0)
        End Structure

        Public Structure USB3106_AO_PARAM
            ''' <summary>
            ''' There is one slot per AO channel, matching USB3106_AO_MAX_CHANNELS. Adding a slot
            ''' would move nSampleMode and every field after it.
            ''' </summary>
            Dim CHParam0 As USB3106_AO_CH_PARAM    ' AO Channel configuration parameters
            Dim CHParam1 As USB3106_AO_CH_PARAM
            Dim nSampleMode As UInt32           ' Sample mode
            Dim nSampsPerChan As UInt32         ' Per channel samples count
            ''' <summary>
            ''' Two 24-byte channel slots plus two UInt32 fields put fSampleRate at offset 56, which
            ''' is 8-aligned without padding.
            ''' </summary>
            Dim fSampleRate As Double           ' Sample rate
            Dim nClockSource As UInt32          ' AO clock source
            Dim bClockOutput As UInt32          ' Enable clock output
            Dim bRegenModeEn As UInt32          ' Regenerate mode enable
            Dim nReserved0 As UInt32            ' Reserved
            Dim bDTriggerEn As UInt32           ' Digital trigger enable
            Dim nDTriggerDir As UInt32          ' Digital trigger direction
            Dim nTriggerSens As UInt32          ' Trigger sensitivity
            Dim nDelaySamps As UInt32           ' Delay samples when trigger matchs
            Dim nReserved1 As UInt32            ' Reserved
            Dim nReserved2 As UInt32            ' Reserved
            Dim nReserved3 As UInt32            ' Reserved
            Dim nReserved4 As UInt32            ' Reserved
            Dim nReserved5 As UInt32            ' Reserved
            Dim nReserved6 As UInt32            ' Reserved
        End Structure

        Public Structure USB3106_AO_SAMP_RATE_INFO
            Dim fMaxRate As Double              ' Maximum sample rate
            Dim fMinRate As Double              ' Minimum sample rate
            Dim fTimerBase As Double            ' Base frequency for conversion clock
            Dim nDivideMode As UInt32           ' Divide mode (0: Divide by Linear, 1: Divide by Power of 2)
            Dim nRateType As UInt32             ' Internal clock types (0:ADC, 1:Master Clock, 2:ECLK)
            Dim nReserved1 As UInt32            ' Reserved (set as 0)
            Dim nReserved2 As UInt32            ' Reserved (set as 0)
        End Structure

        Public Structure USB3106_AO_STATUS
            Dim bTaskDone As UInt32             ' Is task done?
            Dim bTriggered As UInt32            ' Is triggered?
            Dim nTaskState As UInt32            ' Indicates task state
            Dim nAvailSampsPerChan As UInt32    ' Samples per channel available
            Dim nMaxAvailSampsPerChan As UInt32 ' The size of the buffer where AO samples are stored
            Dim nBufSampsPerChan As UInt32      ' Internal buffer size
            Dim nSampsPerChanAcquired As ULong  ' Total AO samples per channel acquired
            Dim nHardUnderflowCnt As UInt32     ' Hard underflow counts
            Dim nSoftUnderflowCnt As UInt32     ' Soft underflow counts
            ''' <summary>
            ''' The same pairing check as for AI applies here: init count against release count, and
            ''' start count against stop count.
            ''' </summary>
            Dim nInitTaskCnt As UInt32          ' The calling counts of API USB3106_AO_InitTask
            Dim nReleaseTaskCnt As UInt32       ' The calling counts of API USB3106_AO_ReleaseTask
            Dim nStartTaskCnt As UInt32         ' The calling counts of API USB3106_AO_StartTask
            Dim nStopTaskCnt As UInt32          ' The calling counts of API USB3106_AO_StopTask
            Dim nTransRate As UInt32            ' The rate (Byte/s) of USB data transferring
            Dim nReserved0 As UInt32            ' Reserved
            Dim nReserved1 As UInt32            ' Reserved
            Dim nReserved2 As UInt32            ' Reserved
            Dim nReserved3 As UInt32            ' Reserved
            Dim nReserved4 As UInt32            ' Reserved
        End Structure

        Public Structure USB3106_AO_VOLT_RANGE_INFO
            Dim nSampleRange As UInt32          ' Analog sample range
            Dim nReserved0 As UInt32            ' Reserved
            Dim fMaxVolt As Double              ' Maximum voltage value of the voltage range
            Dim fMinVolt As Double              ' Minimum voltage value of the voltage range
            Dim fAmplitude As Double            ' Amplitude value of the voltage range
            Dim fHalfOfAmp As Double            ' Amplitude value of half of the voltage range
            Dim fCodeWidth As Double            ' Width of one code
            Dim fOffsetVolt As Double           ' Offset voltage of the AO range related to bipolar range
            Dim fOffsetCode As Double           ' Offset code of analog output related to bipolar range
            ''' <summary>
            ''' As in the AI range info, each string field is marshaled as a pointer, so the
            ''' structure size and the offset of nPolarity depend on process bitness. Keep their
            ''' number and order.
            ''' </summary>
            Dim strDesc0 As String
            Dim strDesc1 As String
            Dim strDesc2 As String
            Dim strDesc3 As String
            Dim strDesc4 As String
            Dim strDesc5 As String
            Dim strDesc6 As String
            Dim strDesc7 As String
            Dim strDesc8 As String
            Dim strDesc9 As String
            Dim strDesc10 As String
            Dim strDesc11 As String
            Dim strDesc12 As String
            Dim strDesc13 As String
            Dim strDesc14 As String
            Dim strDesc15 As String
            Dim nPolarity As UInt32             ' The original polarity of AO signal (bipolar or unipolar)
            Dim nCodeCount As UInt32            ' Total sample code count
            Dim nMaxCode As Integer             ' Maximum code
            Dim nMinCode As Integer             ' Minimum code
            Dim nReserved1 As UInt32            ' Reserved
            Dim nReserved2 As UInt32            ' Reserved
            Dim nReserved3 As UInt32            ' Reserved
            Dim nReserved4 As UInt32            ' Reserved
        End Structure

        Public Structure USB3106_CTR_PARAM
            Dim nPulseDir As UInt32             ' The generated pulse direction
            Dim bInitReset As UInt32            ' The reset value of Counter (0: reset as 0, 1: reset as 1)
            Dim bFullReset As UInt32            ' Full range reset when overflow or underflow
            Dim nReserved0 As UInt32            ' Reserved
            Dim nReserved1 As UInt32            ' Reserved
            Dim nReserved2 As UInt32            ' Reserved
        End Structure

        Public Structure USB3106_DIO_PARAM
            ''' <summary>
            ''' Eight one-byte flags cover the widest port, port 0 with 8 lines. On port 1 only the
            ''' first four correspond to a line. The flags end at offset 8, so the UInt32 fields
            ''' that follow are aligned without padding.
            ''' </summary>
            Dim bOutputEn0 As Byte              ' Output enable of each digital line of the port
            Dim bOutputEn1 As Byte
            Dim bOutputEn2 As Byte
            Dim bOutputEn3 As Byte
            Dim bOutputEn4 As Byte
            Dim bOutputEn5 As Byte
            Dim bOutputEn6 As Byte
            Dim bOutputEn7 As Byte
            Dim nReserved0 As UInt32            ' Reserved
            Dim nReserved1 As UInt32            ' Reserved
            Dim nReserved2 As UInt32            ' Reserved
        End Structure

        ''' <summary>
        ''' Returns the handle that every hDevice parameter takes. Pass it to USB3106_DEV_Release
        ''' when finished. IntPtr follows the process bitness, so the library that gets loaded must
        ''' have that same bitness. bUsePhysIdx is a 32-bit integer flag, not a VB Boolean.
        ''' </summary>
        Public Declare Function USB3106_DEV_Create Lib "USB3106" (ByVal nDeviceIdx As UInt32, ByVal bUsePhysIdx As Integer) As IntPtr

        Public Declare Function USB3106_DEV_GetCount Lib "USB3106" () As UInt32
        ''' <summary>
        ''' Both indexes are written back through ByRef. The function return shows whether they were
        ''' set.
        ''' </summary>
        Public Declare Function USB3106_DEV_GetCurrentIdx Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pLgcIdx As UInt32, _
                                                                          ByRef pPhysIdx As UInt32) As Boolean
        Public Declare Function USB3106_DEV_GetSpeed Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pSpeed As UInt32) As Boolean
        Public Declare Function USB3106_DEV_Release Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean

        ' ***************************************************************************
        ' APIs for AI function
        ' ***************************************************************************
        Public Declare Function USB3106_AI_InitTask Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3106_AI_PARAM, ByRef pSampEvent As IntPtr) As Boolean
        Public Declare Function USB3106_AI_StartTask Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AI_SendSoftTrig Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AI_GetStatus Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAIStatus As USB3106_AI_STATUS) As Boolean
        Public Declare Function USB3106_AI_WaitUntilTaskDone Lib "USB3106" (ByVal hDevice As IntPtr, ByVal fTimeout As Double) As Boolean
        ''' <summary>
        ''' The library receives only a pointer to the array, so nothing checks its length here. The
        ''' array must hold nReadSampsPerChan values for every sampled channel; for example, 1000
        ''' per channel across 4 channels needs 4000 elements. pSampsPerChanRead reports how many
        ''' were actually filled. A Double array is blittable and is pinned for the call, so the
        ''' writes land directly in it.
        ''' </summary>
        Public Declare Function USB3106_AI_ReadAnalog Lib "USB3106" (ByVal hDevice As IntPtr, ByVal fAnlgArray As Double(), ByVal nReadSampsPerChan As UInt32, _
                                                                      ByRef pSampsPerChanRead As UInt32, ByRef pAvailSampsPerChan As UInt32, ByVal fTimeout As Double) As Boolean
        ''' <summary>
        ''' The same sizing rule applies with Int16 codes: nReadSampsPerChan times the number of
        ''' sampled channels. The array is not resized to fit.
        ''' </summary>
        Public Declare Function USB3106_AI_ReadBinary Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nBinArray As Int16(), ByVal nReadSampsPerChan As UInt32, _
                                                                      ByRef pSampsPerChanRead As UInt32, ByRef pAvailSampsPerChan As UInt32, ByVal fTimeout As Double) As Boolean
        Public Declare Function USB3106_AI_StopTask Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AI_ReleaseTask Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AI_GetMainInfo Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pMainInfo As USB3106_AI_MAIN_INFO) As Boolean
        Public Declare Function USB3106_AI_GetVoltRangeInfo Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByVal nSampleRange As UInt32, _
                                                                            ByRef pRangeInfo As USB3106_AI_VOLT_RANGE_INFO) As Boolean
        Public Declare Function USB3106_AI_GetRateInfo Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pRateInfo As USB3106_AI_SAMP_RATE_INFO) As Boolean
        ''' <summary>
        ''' In both scale functions the output array comes before the input array. Both arrays must
        ''' hold at least nScaleSamps elements. pSampsScaled reports how many were converted.
        ''' </summary>
        Public Declare Function USB3106_AI_ScaleBinToVolt Lib "USB3106" (ByRef pRangeInfo As USB3106_AI_VOLT_RANGE_INFO, ByVal pGainInfo As IntPtr, _
                                                                          ByVal fVoltArray As Double(), ByVal nBinArray As Int16(), _
                                                                          ByVal nScaleSamps As UInt32, ByRef pSampsScaled As UInt32) As Boolean
        Public Declare Function USB3106_AI_ScaleVoltToBin Lib "USB3106" (ByRef pRangeInfo As USB3106_AI_VOLT_RANGE_INFO, ByVal pGainInfo As IntPtr, _
                                                                          ByVal nBinArray As Int16(), ByVal fVoltArray As Double(), _
                                                                          ByVal nScaleSamps As UInt32, ByRef npSampsScaled As UInt32) As Boolean
        Public Declare Function USB3106_AI_VerifyParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3106_AI_PARAM) As Boolean
        Public Declare Function USB3106_AI_LoadParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3106_AI_PARAM) As Boolean
        Public Declare Function USB3106_AI_SaveParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3106_AI_PARAM) As Boolean
        Public Declare Function USB3106_AI_ResetParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAIParam As USB3106_AI_PARAM) As Boolean

        ' ***************************************************************************
        ' APIs for AO function
        ' ***************************************************************************
        Public Declare Function USB3106_AO_InitTask Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAOParam As USB3106_AO_PARAM, ByRef pSampEvent As IntPtr) As Boolean
        Public Declare Function USB3106_AO_StartTask Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AO_SendSoftTrig Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AO_GetStatus Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAOStatus As USB3106_AO_STATUS) As Boolean
        Public Declare Function USB3106_AO_WaitUntilTaskDone Lib "USB3106" (ByVal hDevice As IntPtr, ByVal fTimeout As Double) As Boolean
        ''' <summary>
        ''' The array must supply nWriteSampsPerChan values for each enabled output channel. With
        ''' both channels enabled and 500 per channel, that is 1000 elements. pSampsPerChanWritten
        ''' can be lower than requested.
        ''' </summary>
        Public Declare Function USB3106_AO_WriteAnalog Lib "USB3106" (ByVal hDevice As IntPtr, ByVal fAnlgArray As Double(), ByVal nWriteSampsPerChan As UInt32, _
                                                                       ByRef pSampsPerChanWritten As UInt32, ByRef pAvailSampsPerChan As UInt32, ByVal fTimeout As Double) As Boolean
        ''' <summary>
        ''' Same sizing as WriteAnalog, counted in Int16 codes.
        ''' </summary>
        Public Declare Function USB3106_AO_WriteBinary Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nBinArray As Int16(), ByVal nWriteSampsPerChan As UInt32, _
                                                                       ByRef pSampsPerChanWritten As UInt32, ByRef pAvailSampsPerChan As UInt32, ByVal fTimeout As Double) As Boolean
        ''' <summary>
        ''' There is no count argument, so the array must have room for every AO channel, at least
        ''' USB3106_AO_MAX_CHANNELS entries.
        ''' </summary>
        Public Declare Function USB3106_AO_ReadbackAnalog Lib "USB3106" (ByVal hDevice As IntPtr, ByVal fAnlgArray As Double()) As Boolean
        Public Declare Function USB3106_AO_ReadbackBinary Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nBinArray As Int16()) As Boolean
        Public Declare Function USB3106_AO_StopTask Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AO_ReleaseTask Lib "USB3106" (ByVal hDevice As IntPtr) As Boolean
        Public Declare Function USB3106_AO_GetMainInfo Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pMainInfo As USB3106_AO_MAIN_INFO) As Boolean
        Public Declare Function USB3106_AO_GetVoltRangeInfo Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByVal nSampleRange As UInt32, _
                                                                           ByRef pRangeInfo As USB3106_AO_VOLT_RANGE_INFO) As Boolean
        Public Declare Function USB3106_AO_GetRateInfo Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pRateInfo As USB3106_AO_SAMP_RATE_INFO) As Boolean
        ''' <summary>
        ''' In the AO scale functions the output array also comes first, and both arrays need at
        ''' least nScaleSamps elements.
        ''' </summary>
        Public Declare Function USB3106_AO_ScaleBinToVolt Lib "USB3106" (ByRef pRangeInfo As USB3106_AO_VOLT_RANGE_INFO, ByVal fVoltArray As Double(), _
                                                                          ByVal nBinArray As Int16(), ByVal nScaleSamps As UInt32, ByRef pSampsScaled As UInt32) As Boolean
        Public Declare Function USB3106_AO_ScaleVoltToBin Lib "USB3106" (ByRef pRangeInfo As USB3106_AO_VOLT_RANGE_INFO, ByVal nBinArray As Int16(), _
                                                                          ByVal fVoltArray As Double(), ByVal nScaleSamps As UInt32, ByRef pSampsScaled As UInt32) As Boolean
        Public Declare Function USB3106_AO_VerifyParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAOParam As USB3106_AO_PARAM) As Boolean
        Public Declare Function USB3106_AO_LoadParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAOParam As USB3106_AO_PARAM) As Boolean
        Public Declare Function USB3106_AO_SaveParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAOParam As USB3106_AO_PARAM) As Boolean
        Public Declare Function USB3106_AO_ResetParam Lib "USB3106" (ByVal hDevice As IntPtr, ByRef pAOParam As USB3106_AO_PARAM) As Boolean

        ' ***************************************************************************
        ' APIs for CTR function
        ' ***************************************************************************
        Public Declare Function USB3106_CTR_InitTask Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByRef pCTRParam As USB3106_CTR_PARAM) As Boolean
        Public Declare Function USB3106_CTR_StartTask Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32) As Boolean
        ''' <summary>
        ''' The count comes back as a UInt32. Reading it into a signed variable would turn values
        ''' above 2147483647 negative.
        ''' </summary>
        Public Declare Function USB3106_CTR_ReadCounter Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32, ByRef pCountVal As UInt32) As Boolean
        Public Declare Function USB3106_CTR_StopTask Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32) As Boolean
        Public Declare Function USB3106_CTR_ReleaseTask Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nChannel As UInt32) As Boolean

        ' ***************************************************************************
        ' APIs for DIO function
        ' ***************************************************************************
        Public Declare Function USB3106_DIO_InitTask Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByRef pDIOParam As USB3106_DIO_PARAM) As Boolean
        Public Declare Function USB3013_DIO_GetParam Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByRef pDIOParam As USB3106_DIO_PARAM) As Boolean
        ''' <summary>
        ''' nPort is 0 or 1, following USB3106_DIO_MAX_PORTS.
        ''' </summary>
        Public Declare Function USB3106_DIO_ReadPort Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByRef pPortData As UInt32) As Boolean
        Public Declare Function USB3106_DIO_WritePort Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal nPortData As UInt32) As Boolean
        ''' <summary>
        ''' The array is passed as a pointer without a length, so size it to the port's line count:
        ''' 8 for port 0 and 4 for port 1. It is pinned during the call, so the values read back
        ''' appear in it.
        ''' </summary>
        Public Declare Function USB3106_DIO_ReadLines Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal bLineDataArray As UInt32()) As Boolean
        Public Declare Function USB3106_DIO_WriteLines Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal bLineDataArray As UInt32()) As Boolean
        Public Declare Function USB3106_DIO_ReadLine Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal nLine As UInt32, ByRef pLineData As UInt32) As Boolean
        ''' <summary>
        ''' nLine runs from 0 to 7 on port 0 and from 0 to 3 on port 1, following the line counts
        ''' declared at the top.
        ''' </summary>
        Public Declare Function USB3106_DIO_WriteLine Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32, ByVal nLine As UInt32, ByVal bLineData As UInt32) As Boolean
        Public Declare Function USB3106_DIO_ReleaseTask Lib "USB3106" (ByVal hDevice As IntPtr, ByVal nPort As UInt32) As Boolean


    End Module

End Namespace
