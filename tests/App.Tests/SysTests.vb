''' <summary>
''' The DA program of src/Sys.vb, started as its own process on the stand-ins in stubs/ and
''' answered at its prompts.
''' </summary>
Public Class SysTests
    Private Const Patience As Integer = 20000
    Private Const Esc As Char = ChrW(27)

    ''' <summary>
    ''' One run of the program, with what it printed to standard output and the stand-in's lines on
    ''' standard error; a run still going when disposed is killed.
    ''' </summary>
    Private Class Run
        Implements IDisposable

        Public ReadOnly Output As New StringBuilder()
        Public ReadOnly Errors As New StringBuilder()
        Private ReadOnly Program As Process

        Public Sub New()
            Dim root As String = AppContext.BaseDirectory
            Do Until Directory.Exists(Path.Combine(root, "stubs"))
                root = Path.GetDirectoryName(Path.TrimEndingDirectorySeparator(root))
            Loop
            Dim start As New ProcessStartInfo("dotnet", Path.Combine(AppContext.BaseDirectory, "App.dll")) With {
                .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
            start.Environment("LD_LIBRARY_PATH") = Path.Combine(root, "stubs")
            Program = Process.Start(start)
            AddHandler Program.OutputDataReceived, Sub(sender, e) Append(Output, e.Data)
            AddHandler Program.ErrorDataReceived, Sub(sender, e) Append(Errors, e.Data)
            Program.BeginOutputReadLine()
            Program.BeginErrorReadLine()
        End Sub

        Private Shared Sub Append(text As StringBuilder, line As String)
            SyncLock text
                text.AppendLine(line)
            End SyncLock
        End Sub

        ''' <summary>Waits until the program has printed text the given number of times.</summary>
        Public Sub WaitFor(text As String, Optional times As Integer = 1)
            Dim deadline As Date = Date.Now.AddMilliseconds(Patience)
            Do
                SyncLock Output
                    Dim printed As String = Output.ToString()
                    If (printed.Length - printed.Replace(text, "").Length) \ text.Length >= times Then Return
                    If Date.Now > deadline Then Assert.Fail($"No ""{text}"" ({times}) in:{vbLf}{printed}")
                End SyncLock
                Threading.Thread.Sleep(50)
            Loop
        End Sub

        ''' <summary>Answers the channel prompt, then the range prompt with each range in turn.</summary>
        Public Sub Choose(channel As String, ParamArray ranges() As String)
            WaitFor("Please Input DA Channel[0-3]:")
            Send(channel & vbLf)
            For answered As Integer = 0 To ranges.Length - 1
                WaitFor("Please Select Output Range[0-3]:", answered + 1)
                Send(ranges(answered) & vbLf)
            Next
        End Sub

        Public Sub Send(keys As String)
            Program.StandardInput.Write(keys)
            Program.StandardInput.Flush()
        End Sub

        ''' <summary>True when the program ends in time, with all it printed read.</summary>
        Public Function Ends() As Boolean
            If Not Program.WaitForExit(Patience) Then Return False
            Program.WaitForExit()
            Return True
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not Program.HasExited Then Program.Kill(True)
            Program.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub StreamsTheSineTableToTheChosenChannelInTheChosenRange()
        Using program As New Run()
            program.Choose("1", "3")
            program.WaitFor("Write...")
            program.Send(Esc)
            Assert.True(program.Ends())
            Dim card As String = program.Errors.ToString()
            Dim filled As Integer = card.IndexOf("PCI2007 DA1 range 3: 16384 samples written, -1 to 65535")
            Assert.InRange(filled, 0, card.IndexOf("PCI2007 DA1 started at 5000 Hz"))
            Assert.True(card.IndexOf("PCI2007 DA1 range 3: 8192 samples written, -1 to 65535") > filled, card)
        End Using
    End Sub

    <Fact>
    Public Sub RefusesARangeOutsideTheMenuAndAChannelOutsideTheCard()
        Using program As New Run()
            program.Choose("1", "7", "3")
            program.WaitFor("We are outputing DA data.")
            program.Send(Esc)
            Assert.True(program.Ends())
            Assert.Contains("PCI2007 DA1 range 3: 16384 samples written", program.Errors.ToString())
        End Using
        Using program As New Run()
            program.Choose("4")
            Assert.True(program.Ends())
            Assert.Contains("Init Device AD Error....", program.Output.ToString())
            Assert.DoesNotContain("samples written", program.Errors.ToString())
        End Using
    End Sub
End Class
