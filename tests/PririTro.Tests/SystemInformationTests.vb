''' <summary>
''' Checks that Form3 reports the operating system, processor and memory as the machine itself does,
''' both on its labels when opened from Form1's menu and through GetInfo for each info type.
''' Expected values come independently from ComputerInfo, lscpu and /proc/meminfo.
''' </summary>
Public Class SystemInformationTests

    <Fact>
    Public Sub SystemInformationShowsTheProcessorAndInstalledMemory()
        UiThread.Run(
            Sub()
                Dim form As Form1 = ShowMainForm()
                form.SystemInformationToolStripMenuItem1.PerformClick()
                Dim info As Form3 = OpenForms().OfType(Of Form3)().Single()
                Assert.Equal(ProcessorName(), info.Label25.Text)
                Assert.Equal(InstalledMemory(), info.Label26.Text)
                info.Close()
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub GetInfoAnswersEachInfoType()
        Using info As New Form3()
            Assert.Equal(New Microsoft.VisualBasic.Devices.ComputerInfo().OSFullName, info.GetInfo(Form3.InfoTypes.OperatingSystemName))
            Assert.Equal(ProcessorName(), info.GetInfo(Form3.InfoTypes.ProcessorName))
            Assert.Equal(InstalledMemory(), info.GetInfo(Form3.InfoTypes.AmountOfMemory))
            ' This machine has no display adapter, so no video card is found.
            Assert.Null(info.GetInfo(Form3.InfoTypes.VideocardName))
            ' Even with no card found, the memory answer is a string of zero megabytes, not null.
            Assert.Equal("0 MB", info.GetInfo(Form3.InfoTypes.VideocardMem))
        End Using
    End Sub

    ' The processor's name as lscpu reports it.
    Private Function ProcessorName() As String
        Dim lscpu As New ProcessStartInfo("lscpu") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' The C locale keeps lscpu's field labels in English, so "Model name:" matches.
        lscpu.EnvironmentVariables("LC_ALL") = "C"
        ' Last throws if no line matches, and takes the final one if there are several.
        Dim line As String = Process.Start(lscpu).StandardOutput.ReadToEnd().Split(ControlChars.Lf).Last(Function(l) l.StartsWith("Model name:"))
        ' 11 is the length of "Model name:".
        Return line.Substring(11).Trim()
    End Function

    ' The machine's total memory from /proc/meminfo, in MB.
    Private Function InstalledMemory() As String
        ' The line reads like "MemTotal: 8000000 kB"; the second field is the kilobyte count,
        ' converted from text to Double.
        Dim kilobytes As Double = IO.File.ReadAllLines("/proc/meminfo").First(Function(l) l.StartsWith("MemTotal:")).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1)
        ' 8,000,000 kB / 1024 gives 7812.5, shown as "7812.5 MB".
        Return Math.Round(kilobytes / 1024, 2) & " MB"
    End Function

End Class
