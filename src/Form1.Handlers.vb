' Runs two CPU timing benchmarks on the UI thread and handles the menu items and picture buttons
' around them. Button4_Click runs Benchmark 1: it starts three worker threads, times integer,
' Decimal and floating-point loops, and writes a score scaled by up to four processors into
' TextBox14. Button5_Click runs Benchmark 3: it pins the process to one core, times three blocks
' and writes four times its score into TextBox8. It then adds TextBox6, TextBox8 and TextBox14
' into TextBox13, so Benchmark 1 has to fill TextBox14 first. The menu handlers only switch which
' result boxes are visible.
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Benchmark"


    ''' <summary>
    ''' Opens the ranking thread page with the default URL handler through Process.Start.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.computerforum.com/212578-official-smiles-benchmark-2-0-ranking-thread-new-version-p.html")
    End Sub

#End Region

    ''' <summary>
    ''' Runs Benchmark 3 entirely on the UI thread, so the window repaints only where Parent.Refresh
    ''' is called between the timed blocks.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' Bit mask 1 pins the whole process to logical processor 0, so every timed loop below runs
        ' on one core. The affinity block after the score widens the mask again; above 16
        ' processors it puts back the mask kept here.
        Dim affinity As IntPtr = Process.GetCurrentProcess.ProcessorAffinity
        Process.GetCurrentProcess.ProcessorAffinity = 1

        ' Leaves the same boxes visible as the single-threaded menu item: TextBox7, TextBox11 and
        ' TextBox1, which receive the three block times.
        TextBox3.Hide()
        TextBox2.Hide()
        TextBox4.Hide()
        TextBox7.Show()
        TextBox11.Show()
        TextBox1.Show()

        Label16.Show()

        TextBox12.Hide()
        TextBox10.Hide()

        Label16.Text = "Benchmarking in progress."

        ' The dialog is modal and timing starts only after it closes, so the time spent reading it
        ' is not counted.
        MessageBox.Show("Benchmarking will begin once you press OK. Please note that it may take several minutes to complete the benchmark depending on the speed of your CPU. The application may become unresponsive for a period of time during benchmarking; please leave the benchmark running.", "Smiles App", MessageBoxButtons.OK, MessageBoxIcon.Information)


        'Timing Benchmark #1 

        Dim Int32C, Int32CT As Long
        Dim Int32D, Int32DT As Integer
        Dim Int32Tick, Int64Tick, DoubleTick As Long

        ' DateTime ticks are 100 ns units, so dividing a tick difference by TicksPerSecond
        ' (10,000,000) gives seconds.
        Dim Int32Start, Int32End, Int64Start, Int64End, DoubleStart, DoubleEnd As DateTime

        ' The first timed block runs from here to Int32End and covers the Long loop, five Short
        ' loops, the Decimal loop and two Integer loops.
        Int32Start = Now
        ' 2,000,000,001 passes; Int32CT goes up to 1 and back each pass, so it ends at 0.
        For Int32C = -1000000000 To 1000000000
            Int32CT = Int32CT + 1
            Int32CT = Int32CT - 1
        Next

        Dim f, y, y0 As Double
        Dim dX, dOP As Decimal
        Dim l, iSC As Short
        Dim score As Long


        For l = -10000 To 10000
            ' Int32CT is 0 here, so iSC ends at -1, and the later Short loops move it between 0
            ' and -1, well inside Short range.
            iSC = Int32CT + 1
            iSC = Int32CT - 1
        Next l
        For l = -1000 To 1000
            iSC = iSC + 1
            iSC = iSC - 1
        Next l
        For l = -10000 To 10000
            iSC = iSC + 1
            iSC = iSC - 1
        Next l
        For l = -1000 To 1000
            iSC = iSC + 1
            iSC = iSC - 1
        Next l
        For l = -10000 To 10000
            iSC = iSC + 1
            iSC = iSC - 1
        Next l
        ' 10,000,001 passes; adding and removing 0.1 leaves dOP at 0.
        For dX = 0 To 10000000
            dOP = dOP + 0.1
            dOP = dOP - 0.1
        Next

        ' Both bounds fit Integer (up to 2,147,483,647), so the Integer counter cannot overflow.
        For Int32D = -1000000000 To 1000000000
            Int32DT = Int32DT + 1
            Int32DT = Int32DT - 1
        Next

        For Int32D = -1000000000 To 1000000000
            Int32DT = Int32DT + 1
            Int32DT = Int32DT - 1
        Next


        Int32End = Now

        '
        Int32Tick = Int32End.Ticks - Int32Start.Ticks       'can be divided to make it milisecs/1000 (later)

        ' Shows seconds: 150,000,000 ticks display as 15.
        TextBox7.Text = (Int32Tick / TimeSpan.TicksPerSecond)
        ' Repainting the parent makes the value visible while the following loops keep the UI
        ' thread busy.
        TextBox7.Parent.Refresh()


        Int64Start = Now
        '
        For Int32D = 100000000 To 1000000000
            ' Integer plus 0.1 is a Double rounded back to Integer, so 0.1 and -0.1 both become 0
            ' and Int32DT stays 0. The block runs 900,000,001 passes and its time goes into
            ' Int64Tick.
            Int32DT = Int32DT + 0.1
            Int32DT = Int32DT - 0.1
        Next

        Int64End = Now
        '
        Int64Tick = Int64End.Ticks - Int64Start.Ticks       'can be divided

        TextBox1.Text = (Int64Tick / TimeSpan.TicksPerSecond)
        TextBox1.Parent.Refresh()


        DoubleStart = Now
        '
        For f = 1 To 10000000000
            ' y0 is never assigned and stays 0, so y alternates between 12.568 and -12.568. The
            ' Double counter f makes 10,000,000,000 passes.
            y = y0 + 12.568
            y = y0 - 12.568
        Next

        DoubleEnd = Now

        DoubleTick = DoubleEnd.Ticks - DoubleStart.Ticks       'can be divided

        TextBox11.Text = (DoubleTick / TimeSpan.TicksPerSecond)
        TextBox11.Parent.Refresh()

        ' Weights are 70e9 on the first block (Int32Tick), 25e9 on the floating-point block
        ' (DoubleTick) and 95e9 on the second integer block (Int64Tick). With each at 10 s
        ' (100,000,000 ticks) this is 700 + 250 + 950 = 1,900. Each quotient is a Double rounded
        ' into a Long, and a zero tick count gives Infinity, so the conversion throws
        ' OverflowException.
        score = 70000000000 / Int32Tick + 25000000000 / DoubleTick + 95000000000 / Int64Tick

        ' Four times the score: 1,900 becomes 7,600.
        TextBox8.Text = (score + score + score + score)

        Label16.Text = "Benchmark 3 complete."
        Button5.Hide()

        Dim Score1, Score2, Score3 As Long
        ' Text is converted to Long implicitly; an empty or non-numeric box throws
        ' InvalidCastException. The affinity block below is then not reached and the process stays
        ' pinned to processor 0. TextBox14 holds the Benchmark 1 score from Button4_Click.
        Score1 = TextBox6.Text
        Score2 = TextBox8.Text
        Score3 = TextBox14.Text
        TextBox13.Text = (Score1 + Score2 + Score3)
        Label8.Hide()

        ' Copies the TextBox6 and TextBox8 scores into TextBox5 and TextBox9.
        TextBox5.Text = TextBox6.Text
        TextBox9.Text = TextBox8.Text

        MessageBox.Show("Benchmark 3 completed!", "Smiles App", MessageBoxButtons.OK, MessageBoxIcon.Information)

        'Handle CPU affinity
        If Environment.ProcessorCount = 1 Then

            ' For 1 to 16 processors the mask is 2^n − 1, which sets the lowest n bits. For
            ' example, 4 processors give 15 (binary 1111), allowing processors 0 to 3.
            Process.GetCurrentProcess.ProcessorAffinity = 1

        End If

        If Environment.ProcessorCount = 2 Then

            Process.GetCurrentProcess.ProcessorAffinity = 3

        End If

        If Environment.ProcessorCount = 3 Then

            Process.GetCurrentProcess.ProcessorAffinity = 7

        End If

        If Environment.ProcessorCount = 4 Then

            Process.GetCurrentProcess.ProcessorAffinity = 15

        End If

        If Environment.ProcessorCount = 5 Then

            Process.GetCurrentProcess.ProcessorAffinity = 31

        End If

        If Environment.ProcessorCount = 6 Then

            Process.GetCurrentProcess.ProcessorAffinity = 63

        End If

        If Environment.ProcessorCount = 7 Then

            Process.GetCurrentProcess.ProcessorAffinity = 127

        End If

        If Environment.ProcessorCount = 8 Then

            Process.GetCurrentProcess.ProcessorAffinity = 255

        End If

        If Environment.ProcessorCount = 9 Then

            Process.GetCurrentProcess.ProcessorAffinity = 511

        End If

        If Environment.ProcessorCount = 10 Then

            Process.GetCurrentProcess.ProcessorAffinity = 1023

        End If
        If Environment.ProcessorCount = 11 Then

            Process.GetCurrentProcess.ProcessorAffinity = 2047

        End If
        If Environment.ProcessorCount = 12 Then

            Process.GetCurrentProcess.ProcessorAffinity = 4095

        End If
        If Environment.ProcessorCount = 13 Then

            Process.GetCurrentProcess.ProcessorAffinity = 8191

        End If
        If Environment.ProcessorCount = 14 Then

            Process.GetCurrentProcess.ProcessorAffinity = 16383

        End If
        If Environment.ProcessorCount = 15 Then

            Process.GetCurrentProcess.ProcessorAffinity = 32767

        End If
        If Environment.ProcessorCount = 16 Then

            Process.GetCurrentProcess.ProcessorAffinity = 65535

        End If
        ' Each count is tested separately and at most one branch matches.
        If Environment.ProcessorCount > 16 Then

            Process.GetCurrentProcess.ProcessorAffinity = affinity

        End If

    End Sub

    Private Sub SystemInformationToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemInformationToolStripMenuItem1.Click
        ' Showing Form3 runs its Load handler, which performs the WMI processor query on the UI
        ' thread.
        Form3.Show()
    End Sub

    ''' <summary>
    ''' Leaves TextBox3, TextBox4 and TextBox2 visible and hides the single-threaded and Benchmark 1
    ''' result boxes.
    ''' </summary>
    Private Sub MultithreadedBenchmarkToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultithreadedBenchmarkToolStripMenuItem1.Click
        TextBox3.Show()
        TextBox4.Show()
        TextBox7.Hide()
        TextBox11.Hide()
        TextBox1.Hide()
        TextBox2.Show()
        TextBox12.Hide()
        TextBox10.Hide()
    End Sub

    ''' <summary>
    ''' Shows the same three boxes that Button5_Click fills.
    ''' </summary>
    Private Sub SinglethreadedBenchmarkToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SinglethreadedBenchmarkToolStripMenuItem1.Click
        TextBox3.Hide()
        TextBox4.Hide()
        TextBox7.Show()
        TextBox11.Show()
        TextBox2.Hide()
        TextBox1.Show()
        TextBox12.Hide()
        TextBox10.Hide()
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AboutUsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutUsToolStripMenuItem1.Click
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Runs Benchmark 1 on the UI thread while the worker threads add load. The result scales with
    ''' the number of busy threads, up to four.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox3.Hide()
        TextBox2.Hide()
        TextBox4.Hide()
        TextBox1.Hide()
        TextBox10.Show()
        TextBox12.Show()

        Label16.Show()

        ' Three extra threads run Workload62, Workload63 and Workload64 alongside the timed loops
        ' on this thread.
        Dim SB1M1thread1 As New System.Threading.Thread(AddressOf Workload62)
        Dim SB1M1thread2 As New System.Threading.Thread(AddressOf Workload63)
        Dim SB1M1thread3 As New System.Threading.Thread(AddressOf Workload64)

        Dim Int32C, Int32CT As Integer
        Dim Int32Tick, DoubleTick, processors As Long

        Dim DoubleStart, DoubleEnd, Int32Start, Int32End As DateTime

        MessageBox.Show("Benchmarking will begin once you press OK. Please note that it may take several minutes to complete the benchmark depending on the speed of your CPU. The application may become unresponsive for a period of time during benchmarking; please leave the benchmark running.", "Smiles App", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' All three threads start before the processor count is checked, so the aborts below stop
        ' threads that are already running.
        SB1M1thread3.Start()
        SB1M1thread1.Start()
        SB1M1thread2.Start()

        ' After these aborts, 0, 1, 2 or 3 workers remain for 1, 2, 3 or 4+ processors. Together
        ' with the UI thread, that makes min(n, 4) busy threads, which matches the processors
        ' multiplier used later.
        If Environment.ProcessorCount = 1 Then
            SB1M1thread3.Abort()
            SB1M1thread1.Abort()
            SB1M1thread2.Abort()
        End If

        If Environment.ProcessorCount = 2 Then
            SB1M1thread1.Abort()
            SB1M1thread2.Abort()
        End If

        If Environment.ProcessorCount = 3 Then
            SB1M1thread3.Abort()
        End If

        If Environment.ProcessorCount = 4 Then
            Process.GetCurrentProcess.ProcessorAffinity = 15
        End If

        ' 23 is binary 10111, which allows processors 0, 1, 2 and 4. With 5 or 7 processors the
        ' mask is left as it was.
        If Environment.ProcessorCount = 6 Then
            Process.GetCurrentProcess.ProcessorAffinity = 23
        End If

        If Environment.ProcessorCount > 7 Then
            ' 85 is binary 1010101, which allows processors 0, 2, 4 and 6. The processors value
            ' set here is reassigned the same 4 after timing.
            Process.GetCurrentProcess.ProcessorAffinity = 85
            processors = 4
        End If

        '******************************BENCHMARKS*********************************
        'Timing Int32/64 and Float Benchmark #2

        Label16.Show()
        Label16.Text = "Benchmarking in progress."

        Dim f, y, y0 As Double
        Dim dX, dOP As Decimal
        Dim l, k As Short
        Dim iSC, iSD As Long

        ' This loop runs before Int32Start, so its time is not part of the score.
        For iSD = 1 To 1000000000
            iSC = iSC + 1
            iSC = iSC - 1
        Next iSD

        ' Timing covers the Long, Short, Decimal and Integer loops down to Int32End.
        Int32Start = Now

        ' 2,000,000,001 passes on Long variables.
        For iSD = -1000000000 To 1000000000
            iSC = iSC + 1
            iSC = iSC - 1
        Next iSD

        For l = -1000 To 1000 'Int 16
            k = k + 1
            k = k - 1
        Next l

        For l = -1000 To 1000 'Int 16
            k = k + 1
            k = k - 1
        Next l

        For dX = 0 To 10000000
            dOP = dOP + 0.1
            dOP = dOP - 0.1
        Next

        ' The start equals the end, so this loop makes one pass, and the Integer rounding keeps
        ' Int32CT at 0.
        For Int32C = 1000000000 To 1000000000 'Int 32
            Int32CT = Int32CT + 0.1
            Int32CT = Int32CT - 0.1
        Next

        For Int32C = -1000000000 To 1000000000 'Int 32
            Int32CT = Int32CT + 1
            Int32CT = Int32CT - 1
        Next Int32C

        For Int32C = -1000000000 To 1000000000 'Int 32
            Int32CT = Int32CT + 1
            Int32CT = Int32CT - 1
        Next Int32C

        Int32End = Now

        Int32Tick = Int32End.Ticks - Int32Start.Ticks

        ' Shows the integer block time in seconds, as Button5_Click does.
        TextBox12.Text = (Int32Tick / TimeSpan.TicksPerSecond)
        TextBox12.Parent.Refresh()


        'Timing
        DoubleStart = Now

        ' Two loops of 10,000,000,000 passes each, so DoubleTick measures 20,000,000,000
        ' iterations.
        For f = 1 To 10000000000
            y = y0 + 12.568
            y = y0 - 12.568
        Next f
        For f = 1 To 10000000000
            y = y0 + 12.568
            y = y0 - 12.568
        Next f

        DoubleEnd = Now

        DoubleTick = DoubleEnd.Ticks - DoubleStart.Ticks

        TextBox10.Text = (DoubleTick / TimeSpan.TicksPerSecond)
        TextBox10.Parent.Refresh()

        ' The workers are aborted once both timings are taken, so they add load only during
        ' measurement.
        SB1M1thread3.Abort()
        SB1M1thread1.Abort()
        SB1M1thread2.Abort()

        '*********************TIMING ENDED*********************

        If Environment.ProcessorCount < 4 Then
            ' The multiplier is capped at 4, matching the largest number of busy threads.
            processors = Environment.ProcessorCount
        Else
            processors = 4
        End If

        DoubleTick = DoubleEnd.Ticks - DoubleStart.Ticks

        TextBox10.Text = (DoubleTick / TimeSpan.TicksPerSecond)

        Dim score As Long

        ' DoubleTick holds the floating-point time and Int32Tick the integer time. With 20 s
        ' floating (200,000,000 ticks) and 10 s integer (100,000,000 ticks) this is 550 + 900 =
        ' 1,450, and 4 processors give 5,800. A zero tick count makes the Long conversion throw
        ' OverflowException.
        score = 110000000000 / DoubleTick + 90000000000 / Int32Tick

        ' TextBox14 is read back by Button5_Click as Score3.
        TextBox14.Text = (score * processors)


        Label16.Text = "Benchmark 1 complete."
        Button2.Show()

        'Timing hides
        Button4.Hide()

        MessageBox.Show("Benchmark 1 completed!", "Smiles App", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Shows the two Benchmark 1 result boxes and hides the others.
    ''' </summary>
    Private Sub ThreadedBenchmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThreadedBenchmarkToolStripMenuItem.Click
        TextBox10.Show()
        TextBox12.Show()


        TextBox3.Hide()
        TextBox4.Hide()
        TextBox7.Hide()
        TextBox11.Hide()
        TextBox1.Hide()
        TextBox2.Hide()
    End Sub

    ''' <summary>
    ''' PictureBox2 appears while the pointer is over PictureBox1 and is hidden again by MouseLeave.
    ''' </summary>
    Private Sub PictureBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        PictureBox2.Show()
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox2.Hide()
    End Sub

    ''' <summary>
    ''' Opens the maker's site in the default browser.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Process.Start("http://www.maker.example")
    End Sub

    ''' <summary>
    ''' Pressing the picture opens the main menu's drop-down directly.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        MenuToolStripMenuItem.ShowDropDown()
    End Sub
    Private Sub PictureBox3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseHover
        PictureBox4.Show()
    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        PictureBox4.Hide()
    End Sub

    ''' <summary>
    ''' Same hover pattern: PictureBox6 is shown over PictureBox5 until the pointer leaves.
    ''' </summary>
    Private Sub PictureBox5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseHover
        PictureBox6.Show()
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox6.Hide()
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Process.Start("http://maker.example/drupal7/?q=node/13")
    End Sub

End Class
