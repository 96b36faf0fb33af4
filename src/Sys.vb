' Streams a sine table from the console to one DA channel at a time. Main builds the table once,
' opens the device and resets it. For each round it asks for a channel and a range, preloads the
' whole table, starts output and refills half the table whenever that channel's half flag is set,
' until a key is pressed. After each round the channel is released; ESC then ends the program and
' releases the device, and any other key starts another round.
Namespace Sys
Module Sys
	'入力を受け付ける:
	Declare Function _getch Lib "msvcrt" () As Integer
	''' <summary>
	''' _kbhit returns nonzero when a keystroke is waiting, and _getch then reads it without echo,
	''' so the polling loops never block on the keyboard.
	''' </summary>
	Declare Function _kbhit Lib "msvcrt" () As Integer

    Sub Main()
        Dim nSelection As Int32
        Dim nDAChannel As Int32 = 0
        Const nDataSize As Int32 = 16384
        ' VB array bounds are upper indexes, so this array holds nDataSize + 1 elements; only the
        ' first nDataSize are filled and written.
        Dim DAPowerOnVal() As Int32 = New Int32(nDataSize) {}
        Dim nClockSource As UInt32
        Dim hdevice As IntPtr
        Dim bNotEmpty() As Int32 = New Int32(3) {}
        Dim bHalf() As Int32 = New Int32(3) {}
        Dim bOverflow() As Int32 = New Int32(3) {}
        Dim DAPara As PCI2007_PARA_DA
        Dim nDeviceID As Int32
        Const Amp As Int32 = 1024 * 64
        Dim nOutputRange() As UInt32 = New UInt32(3) {}
        Dim i, nPeriod As Int32

        nDeviceID = 0
        hdevice = PCI2007_CreateDevice(nDeviceID)
        If (hdevice = -1) Then
            Console.WriteLine("Create Error...")
            _getch()
            Return
        End If

        nPeriod = 256
        For i = 0 To nDataSize - 1
            ' Each sample is sin(6.28·i/256)·32768 + 32767, with Amp = 65536. This gives a period
            ' of 256 samples and 64 periods across the table; i = 0 gives 32767, and i = 64 gives
            ' about 65535.
            DAPowerOnVal(i) = CInt((System.Math.Sin(6.28 * i / nPeriod) * ((Amp) / 2)) + ((Amp / 2) - 1))
        Next

        DAPara.bEnableTimer0 = True
        DAPara.Frequency0 = 5000
        DAPara.bEnableTimer1 = True
        DAPara.Frequency1 = 5000
        DAPara.bClockOutput = 0
        DAPara.ClockOutputNum = 0
        DAPara.TriggerSource = PCI2007_IN_TRIGGER
        DAPara.OutTriggerEdge = PCI2007_RISING_EDGE

        PCI2007_ResetDeviceDA(hdevice, DAPara)
        nClockSource = 0
        nSelection = 0
        While nSelection <> 27
            Console.WriteLine("Please Input DA Channel[0-3]: ")
            nDAChannel = Convert.ToInt32(Console.ReadLine())
            ' nClockSource stays 0 (PCI2007_IN_CLOCK0). A zero return ends the session.
            If PCI2007_InitDeviceProDA(hdevice, CInt(nClockSource), nDAChannel) = 0 Then
                Console.WriteLine("Init Device AD Error....")
                Exit While
            End If
            nOutputRange(nDAChannel) = CUInt(SelectOutputRange())
            PXI2007_SetOutputRangeDA(hdevice, nOutputRange(0))
            ' Preloads all 16384 samples before StartDeviceProDA; later refills write only 8192.
            If PCI2007_WriteDeviceProDA(hdevice, DAPowerOnVal(0), CUInt(nDataSize), nDAChannel) = 0 Then
                Console.WriteLine("Write Device AD Error....")
                Exit While
            End If
            PCI2007_StartDeviceProDA(hdevice, nDAChannel)
            Console.WriteLine("We are outputing DA data. \nYou can press ESC key to quit or another key to continue.")
            ' The outer loop writes half the table each time the inner loop sees the half flag.
            ' Both loops stop as soon as a key is waiting, which leaves that key for _getch below.
            Do While _kbhit() = 0
                Do While _kbhit() = 0
                    ' Exit While leaves the channel loop entirely and skips straight to
                    ' ReleaseDevice.
                    If PCI2007_GetDeviceStatusProDA(hdevice, bNotEmpty(0), bHalf(0), bOverflow(0)) = 0 Then
                        Console.WriteLine("Get Status Error...")
                        Exit While
                    End If
                    If bHalf(nDAChannel) <> 0 Then
                        Console.WriteLine("Write...")
                        Exit Do
                    End If
                    PCI2007_DelayTime(hdevice, 1)
                Loop
                ' Each refill restarts at element 0. The waveform stays continuous because 8192 is
                ' a multiple (32 times) of the 256-sample period.
                If PCI2007_WriteDeviceProDA(hdevice, DAPowerOnVal(0), CUInt(nDataSize / 2), nDAChannel) = 0 Then
                    Console.WriteLine("Write Device AD Error....")
                    Exit While
                End If
            Loop
            PCI2007_ReleaseDeviceProDA(hdevice, nDAChannel)
            ' 27 is the ESC key code; any other key loops back to the channel prompt.
            nSelection = _getch()
        End While
        PCI2007_ReleaseDevice(hdevice)
    End Sub

    Function SelectOutputRange() As Int32
        Dim chValue As Int32
        Do
            Console.WriteLine()
            Console.WriteLine("0.  0V    ～ +5V\n")
            Console.WriteLine("1.  0V    ～ +10V\n")
            Console.WriteLine("2. -5V   ～ +5V\n")
            Console.WriteLine("3. -10V  ～ +10V\n")
            Console.WriteLine("Please Select Output Range[0-3]:")
            chValue = Convert.ToInt32(Console.ReadLine())
            ' Numbers outside 0 to 3 redisplay the menu, while non-numeric text makes
            ' Convert.ToInt32 throw a FormatException.
            If (chValue < 0) Or (chValue > 3) Then Continue Do
            Return (chValue)
        Loop
    End Function

End Module
End Namespace
