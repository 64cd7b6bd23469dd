Imports System.Threading
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents PerformanceCounter1 As System.Diagnostics.PerformanceCounter
    Friend WithEvents PerformanceCounter2 As System.Diagnostics.PerformanceCounter
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents bgThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemInformationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BenchmarkResultsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultithreadedBenchmarkToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SinglethreadedBenchmarkToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutUsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents ThreadedBenchmarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Private cpu, ram As Single

    ''' <summary>
    ''' Opens with the labels, text boxes and pictures used for results hidden, and with Button4
    ''' visible and Button2 hidden. Anything shown later has to be shown explicitly, because nothing
    ''' here makes it visible.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Label17.Hide()

        TextBox7.Hide()
        TextBox11.Hide()
        TextBox8.Hide()

        PictureBox2.Hide()
        PictureBox4.Hide()
        PictureBox6.Hide()

        Label16.Hide()

        TextBox6.Hide()

        Button4.Show()
        Button2.Hide()

        TextBox12.Hide()
        TextBox10.Hide()

        ' Timer1 starts reading the two counters as soon as the form loads, so values are already
        ' arriving before any benchmark starts. Timer3 and Timer4 are not enabled here.
        Timer1.Enabled = True
        Timer2.Enabled = True

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Windows Forms timers tick on the UI thread, so these readings pause whenever that thread
        ' is busy. That happens, for example, while one of the Workload methods runs on it directly.
        cpu = PerformanceCounter1.NextValue()
        ram = PerformanceCounter2.NextValue()
    End Sub
    ''' <summary>
    ''' Runs 12 passes of 1000000000 iterations each, 12,000,000,000 iterations in all. Workload2, Workload3
    ''' and Workload4 run the same 12 passes, so any two of them carry an equal amount of work. Adding or
    ''' removing a pass here alone would make this one run longer or shorter than the others.
    ''' </summary>
    Public Sub Workload1()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        ' Starting at 1 and testing with <= gives exactly 1000000000 iterations per pass.
        q = 1

        ' There is no initializer, so total starts at 0 each time the method is called.
        Dim total As Integer
        ' q is an Integer and this loop ends only when q reaches 1000000001, which still fits
        ' below Integer.MaxValue (2147483647). A bound at or above that maximum would make q + 1
        ' overflow before the test could fail.
        While q <= 1000000000
            ' total is an Integer, so the Double result 0 + 0.1 is rounded back to 0 when it is
            ' assigned. This implicit narrowing only compiles with Option Strict Off. total
            ' therefore stays 0 through every pass of every loop.
            total = total + 0.1

            ' The same rounding applies here: 0 - 0.1 gives -0.1, which rounds to 0. Each
            ' iteration leaves total exactly where it started, so its value never grows or
            ' shrinks however many passes run.
            total = total - 0.1

            q = q + 1

        End While

        ' After the previous pass q holds 1000000001. Without this reset the next While test would
        ' fail at once and the whole pass would be skipped.
        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While
    End Sub
    ''' <summary>
    ''' Same workload as Workload1: 12 passes of 1000000000 iterations, with q reset to 1 before each
    ''' pass. Keep the pass count in step with Workload1, Workload3 and Workload4 so that times taken by them stay
    ''' comparable.
    ''' </summary>
    Public Sub Workload2()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        q = 1

        Dim total As Integer
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

    End Sub
    ''' <summary>
    ''' Same workload as Workload1 and Workload2: 12 passes of 1000000000 iterations each. total and q are
    ''' local, so each call works on its own copies and shares no state with the other Workload methods.
    ''' </summary>
    Public Sub Workload3()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        q = 1

        Dim total As Integer
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While
    End Sub
    ''' <summary>
    ''' Same 12 passes of 1000000000 iterations as Workload1 to Workload3.
    ''' </summary>
    Public Sub Workload4()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        q = 1

        Dim total As Integer
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While


        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            total = total + 0.1

            total = total - 0.1

            q = q + 1

        End While
    End Sub
    ' Workload5 to Workload64 each run the same 12 passes as Workload1, one per worker thread.
    Public Sub Workload5()
        Workload1()
    End Sub
    Public Sub Workload6()
        Workload1()
    End Sub
    Public Sub Workload7()
        Workload1()
    End Sub
    Public Sub Workload8()
        Workload1()
    End Sub
    Public Sub Workload9()
        Workload1()
    End Sub
    Public Sub Workload10()
        Workload1()
    End Sub
    Public Sub Workload11()
        Workload1()
    End Sub
    Public Sub Workload12()
        Workload1()
    End Sub
    Public Sub Workload13()
        Workload1()
    End Sub
    Public Sub Workload14()
        Workload1()
    End Sub
    Public Sub Workload15()
        Workload1()
    End Sub
    Public Sub Workload16()
        Workload1()
    End Sub
    Public Sub Workload17()
        Workload1()
    End Sub
    Public Sub Workload18()
        Workload1()
    End Sub
    Public Sub Workload19()
        Workload1()
    End Sub
    Public Sub Workload20()
        Workload1()
    End Sub
    Public Sub Workload21()
        Workload1()
    End Sub
    Public Sub Workload22()
        Workload1()
    End Sub
    Public Sub Workload23()
        Workload1()
    End Sub
    Public Sub Workload24()
        Workload1()
    End Sub
    Public Sub Workload25()
        Workload1()
    End Sub
    Public Sub Workload26()
        Workload1()
    End Sub
    Public Sub Workload27()
        Workload1()
    End Sub
    Public Sub Workload28()
        Workload1()
    End Sub
    Public Sub Workload29()
        Workload1()
    End Sub
    Public Sub Workload30()
        Workload1()
    End Sub
    Public Sub Workload31()
        Workload1()
    End Sub
    Public Sub Workload32()
        Workload1()
    End Sub
    Public Sub Workload33()
        Workload1()
    End Sub
    Public Sub Workload34()
        Workload1()
    End Sub
    Public Sub Workload35()
        Workload1()
    End Sub
    Public Sub Workload36()
        Workload1()
    End Sub
    Public Sub Workload37()
        Workload1()
    End Sub
    Public Sub Workload38()
        Workload1()
    End Sub
    Public Sub Workload39()
        Workload1()
    End Sub
    Public Sub Workload40()
        Workload1()
    End Sub
    Public Sub Workload41()
        Workload1()
    End Sub
    Public Sub Workload42()
        Workload1()
    End Sub
    Public Sub Workload43()
        Workload1()
    End Sub
    Public Sub Workload44()
        Workload1()
    End Sub
    Public Sub Workload45()
        Workload1()
    End Sub
    Public Sub Workload46()
        Workload1()
    End Sub
    Public Sub Workload47()
        Workload1()
    End Sub
    Public Sub Workload48()
        Workload1()
    End Sub
    Public Sub Workload49()
        Workload1()
    End Sub
    Public Sub Workload50()
        Workload1()
    End Sub
    Public Sub Workload51()
        Workload1()
    End Sub
    Public Sub Workload52()
        Workload1()
    End Sub
    Public Sub Workload53()
        Workload1()
    End Sub
    Public Sub Workload54()
        Workload1()
    End Sub
    Public Sub Workload55()
        Workload1()
    End Sub
    Public Sub Workload56()
        Workload1()
    End Sub
    Public Sub Workload57()
        Workload1()
    End Sub
    Public Sub Workload58()
        Workload1()
    End Sub
    Public Sub Workload59()
        Workload1()
    End Sub
    Public Sub Workload60()
        Workload1()
    End Sub
    Public Sub Workload61()
        Workload1()
    End Sub
    Public Sub Workload62()
        Workload1()
    End Sub
    Public Sub Workload63()
        Workload1()
    End Sub
    Public Sub Workload64()
        Workload1()
    End Sub
End Class
