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
        ' is busy. That happens, for example, while one of the Fux methods runs on it directly.
        cpu = PerformanceCounter1.NextValue()
        ram = PerformanceCounter2.NextValue()
    End Sub
    ''' <summary>
    ''' Runs 12 passes of 1000000000 iterations each, 12,000,000,000 iterations in all. Fux2, Fux3
    ''' and Fux4 run the same 12 passes, so any two of them carry an equal amount of work. Adding or
    ''' removing a pass here alone would make this one run longer or shorter than the others.
    ''' </summary>
    Public Sub Fux1()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        ' Starting at 1 and testing with <= gives exactly 1000000000 iterations per pass.
        q = 1

        ' There is no initializer, so budala starts at 0 each time the method is called.
        Dim budala As Integer
        ' q is an Integer and this loop ends only when q reaches 1000000001, which still fits
        ' below Integer.MaxValue (2147483647). A bound at or above that maximum would make q + 1
        ' overflow before the test could fail.
        While q <= 1000000000
            ' budala is an Integer, so the Double result 0 + 0.1 is rounded back to 0 when it is
            ' assigned. This implicit narrowing only compiles with Option Strict Off. budala
            ' therefore stays 0 through every pass of every loop.
            budala = budala + 0.1

            ' The same rounding applies here: 0 - 0.1 gives -0.1, which rounds to 0. Each
            ' iteration leaves budala exactly where it started, so its value never grows or
            ' shrinks however many passes run.
            budala = budala - 0.1

            q = q + 1

        End While

        ' After the previous pass q holds 1000000001. Without this reset the next While test would
        ' fail at once and the whole pass would be skipped.
        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While
    End Sub
    ''' <summary>
    ''' Same workload as Fux1: 12 passes of 1000000000 iterations, with q reset to 1 before each
    ''' pass. Keep the pass count in step with Fux1, Fux3 and Fux4 so that times taken by them stay
    ''' comparable.
    ''' </summary>
    Public Sub Fux2()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        q = 1

        Dim budala As Integer
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

    End Sub
    ''' <summary>
    ''' Same workload as Fux1 and Fux2: 12 passes of 1000000000 iterations each. budala and q are
    ''' local, so each call works on its own copies and shares no state with the other Fux methods.
    ''' </summary>
    Public Sub Fux3()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        q = 1

        Dim budala As Integer
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While
    End Sub
    ''' <summary>
    ''' Same 12 passes of 1000000000 iterations as Fux1 to Fux3. This method has a blank line before
    ''' its fourth pass, but the pass count and the bound are identical to the others.
    ''' </summary>
    Public Sub Fux4()
        'my try for multi threaded cpu benchmark
        Dim q As Integer
        q = 1

        Dim budala As Integer
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While


        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While

        q = 1
        'my try for multi threaded cpu benchmark
        While q <= 1000000000
            budala = budala + 0.1

            budala = budala - 0.1

            q = q + 1

        End While
    End Sub
    ' Fux5 to Fux64 each run the same 12 passes as Fux1, one per worker thread.
    Public Sub Fux5()
        Fux1()
    End Sub
    Public Sub Fux6()
        Fux1()
    End Sub
    Public Sub Fux7()
        Fux1()
    End Sub
    Public Sub Fux8()
        Fux1()
    End Sub
    Public Sub Fux9()
        Fux1()
    End Sub
    Public Sub Fux10()
        Fux1()
    End Sub
    Public Sub Fux11()
        Fux1()
    End Sub
    Public Sub Fux12()
        Fux1()
    End Sub
    Public Sub Fux13()
        Fux1()
    End Sub
    Public Sub Fux14()
        Fux1()
    End Sub
    Public Sub Fux15()
        Fux1()
    End Sub
    Public Sub Fux16()
        Fux1()
    End Sub
    Public Sub Fux17()
        Fux1()
    End Sub
    Public Sub Fux18()
        Fux1()
    End Sub
    Public Sub Fux19()
        Fux1()
    End Sub
    Public Sub Fux20()
        Fux1()
    End Sub
    Public Sub Fux21()
        Fux1()
    End Sub
    Public Sub Fux22()
        Fux1()
    End Sub
    Public Sub Fux23()
        Fux1()
    End Sub
    Public Sub Fux24()
        Fux1()
    End Sub
    Public Sub Fux25()
        Fux1()
    End Sub
    Public Sub Fux26()
        Fux1()
    End Sub
    Public Sub Fux27()
        Fux1()
    End Sub
    Public Sub Fux28()
        Fux1()
    End Sub
    Public Sub Fux29()
        Fux1()
    End Sub
    Public Sub Fux30()
        Fux1()
    End Sub
    Public Sub Fux31()
        Fux1()
    End Sub
    Public Sub Fux32()
        Fux1()
    End Sub
    Public Sub Fux33()
        Fux1()
    End Sub
    Public Sub Fux34()
        Fux1()
    End Sub
    Public Sub Fux35()
        Fux1()
    End Sub
    Public Sub Fux36()
        Fux1()
    End Sub
    Public Sub Fux37()
        Fux1()
    End Sub
    Public Sub Fux38()
        Fux1()
    End Sub
    Public Sub Fux39()
        Fux1()
    End Sub
    Public Sub Fux40()
        Fux1()
    End Sub
    Public Sub Fux41()
        Fux1()
    End Sub
    Public Sub Fux42()
        Fux1()
    End Sub
    Public Sub Fux43()
        Fux1()
    End Sub
    Public Sub Fux44()
        Fux1()
    End Sub
    Public Sub Fux45()
        Fux1()
    End Sub
    Public Sub Fux46()
        Fux1()
    End Sub
    Public Sub Fux47()
        Fux1()
    End Sub
    Public Sub Fux48()
        Fux1()
    End Sub
    Public Sub Fux49()
        Fux1()
    End Sub
    Public Sub Fux50()
        Fux1()
    End Sub
    Public Sub Fux51()
        Fux1()
    End Sub
    Public Sub Fux52()
        Fux1()
    End Sub
    Public Sub Fux53()
        Fux1()
    End Sub
    Public Sub Fux54()
        Fux1()
    End Sub
    Public Sub Fux55()
        Fux1()
    End Sub
    Public Sub Fux56()
        Fux1()
    End Sub
    Public Sub Fux57()
        Fux1()
    End Sub
    Public Sub Fux58()
        Fux1()
    End Sub
    Public Sub Fux59()
        Fux1()
    End Sub
    Public Sub Fux60()
        Fux1()
    End Sub
    Public Sub Fux61()
        Fux1()
    End Sub
    Public Sub Fux62()
        Fux1()
    End Sub
    Public Sub Fux63()
        Fux1()
    End Sub
    Public Sub Fux64()
        Fux1()
    End Sub
End Class
