Imports Microsoft.Win32
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This method handles both the Button2 click and BackgroundWorker1.DoWork, so the same
    ''' sequence runs for either event. Its order is fixed: show the fields, confirm, start the
    ''' workers, warm up, time three sections, stop the workers, then score and report.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, BackgroundWorker1.DoWork
        ' TextBox3, TextBox2 and TextBox4 are shown because this method later writes the first
        ' integer time, second integer time and floating-point time into them.
        TextBox3.Show()
        ' TextBox4 receives the floating-point section's time in seconds. It is written near the
        ' end of the method, after the integer times have already gone into TextBox3 and TextBox2.
        TextBox4.Show()
        ' TextBox7, TextBox11 and TextBox1 are hidden because they hold the Button5 run's times.
        ' Button5_Click writes its first integer block into TextBox7, its second into TextBox1 and
        ' its floating-point block into TextBox11, so showing them here would mix the two runs'
        ' results.
        TextBox7.Hide()
        TextBox11.Hide()
        ' This hide set matches the menu handler for the multithreaded view. A view chosen earlier
        ' from the menu therefore ends up in the same state once this method starts.
        TextBox1.Hide()
        ' TextBox2 is shown here and filled after the second integer section. Its value is the
        ' seconds taken by that section's three Integer loops.
        TextBox2.Show()
        ' TextBox12 and TextBox10 hold the Button4 run's integer and floating-point times. They
        ' are hidden so that only this run's three boxes are visible while it works.
        TextBox12.Hide()
        ' After this line exactly three result boxes are visible: TextBox3, TextBox2 and TextBox4.
        ' The score boxes keep their current visibility.
        TextBox10.Hide()
        ' One thread object is built for each of Workload1 through Workload64, but only worker1
        ' through worker33 are ever started, by the branches below. A thread that is never started
        ' only costs its object. The workers keep the other processors loaded while this method's
        ' own thread runs the timed loops.
        Dim worker1 As New Threading.Thread(AddressOf Workload1)
        ' Each workerN is started only by a branch whose processor count is at least N + 1, so
        ' worker2 needs three processors. Threads made with New Thread are foreground threads by
        ' default. A started worker therefore keeps the process alive until it ends or is aborted.
        Dim worker2 As New Threading.Thread(AddressOf Workload2)
        Dim worker3 As New Threading.Thread(AddressOf Workload3)
        Dim worker4 As New Threading.Thread(AddressOf Workload4)
        Dim worker5 As New Threading.Thread(AddressOf Workload5)
        Dim worker6 As New Threading.Thread(AddressOf Workload6)
        Dim worker7 As New Threading.Thread(AddressOf Workload7)
        Dim worker8 As New Threading.Thread(AddressOf Workload8)
        Dim worker9 As New Threading.Thread(AddressOf Workload9)
        ' worker10 is first started by the 11-processor branch and stopped by the matching
        ' 11-processor abort branch further down. The same pairing holds for every worker up to
        ' worker33.
        Dim worker10 As New Threading.Thread(AddressOf Workload10)
        Dim worker11 As New Threading.Thread(AddressOf Workload11)
        Dim worker12 As New Threading.Thread(AddressOf Workload12)
        Dim worker13 As New Threading.Thread(AddressOf Workload13)
        Dim worker14 As New Threading.Thread(AddressOf Workload14)
        Dim worker15 As New Threading.Thread(AddressOf Workload15)
        Dim worker16 As New Threading.Thread(AddressOf Workload16)
        ' worker16 is the first worker that only the branches for 17 or more processors start. The
        ' final block of fifteen Abort calls near the end of the method stops at worker15.
        Dim worker17 As New Threading.Thread(AddressOf Workload17)
        Dim worker18 As New Threading.Thread(AddressOf Workload18)
        Dim worker19 As New Threading.Thread(AddressOf Workload19)
        Dim worker20 As New Threading.Thread(AddressOf Workload20)
        Dim worker21 As New Threading.Thread(AddressOf Workload21)
        Dim worker22 As New Threading.Thread(AddressOf Workload22)
        Dim worker23 As New Threading.Thread(AddressOf Workload23)
        Dim worker24 As New Threading.Thread(AddressOf Workload24)
        Dim worker25 As New Threading.Thread(AddressOf Workload25)
        Dim worker26 As New Threading.Thread(AddressOf Workload26)
        Dim worker27 As New Threading.Thread(AddressOf Workload27)
        Dim worker28 As New Threading.Thread(AddressOf Workload28)
        Dim worker29 As New Threading.Thread(AddressOf Workload29)
        Dim worker30 As New Threading.Thread(AddressOf Workload30)
        Dim worker31 As New Threading.Thread(AddressOf Workload31)
        Dim worker32 As New Threading.Thread(AddressOf Workload32)
        ' worker33 is the highest worker any branch starts, and only when there are exactly 34
        ' processors. It runs alongside worker1 through worker32 and this thread.
        Dim worker33 As New Threading.Thread(AddressOf Workload33)
        ' From worker34 through worker64 no branch calls Start or Abort. These objects are built
        ' and then dropped when the method returns.
        Dim worker34 As New Threading.Thread(AddressOf Workload34)
        Dim worker35 As New Threading.Thread(AddressOf Workload35)
        Dim worker36 As New Threading.Thread(AddressOf Workload36)
        Dim worker37 As New Threading.Thread(AddressOf Workload37)
        Dim worker38 As New Threading.Thread(AddressOf Workload38)
        Dim worker39 As New Threading.Thread(AddressOf Workload39)
        Dim worker40 As New Threading.Thread(AddressOf Workload40)
        Dim worker41 As New Threading.Thread(AddressOf Workload41)
        Dim worker42 As New Threading.Thread(AddressOf Workload42)
        Dim worker43 As New Threading.Thread(AddressOf Workload43)
        Dim worker44 As New Threading.Thread(AddressOf Workload44)
        Dim worker45 As New Threading.Thread(AddressOf Workload45)
        Dim worker46 As New Threading.Thread(AddressOf Workload46)
        Dim worker47 As New Threading.Thread(AddressOf Workload47)
        Dim worker48 As New Threading.Thread(AddressOf Workload48)
        Dim worker49 As New Threading.Thread(AddressOf Workload49)
        Dim worker50 As New Threading.Thread(AddressOf Workload50)
        Dim worker51 As New Threading.Thread(AddressOf Workload51)
        Dim worker52 As New Threading.Thread(AddressOf Workload52)
        Dim worker53 As New Threading.Thread(AddressOf Workload53)
        Dim worker54 As New Threading.Thread(AddressOf Workload54)
        Dim worker55 As New Threading.Thread(AddressOf Workload55)
        Dim worker56 As New Threading.Thread(AddressOf Workload56)
        Dim worker57 As New Threading.Thread(AddressOf Workload57)
        Dim worker58 As New Threading.Thread(AddressOf Workload58)
        Dim worker59 As New Threading.Thread(AddressOf Workload59)
        Dim worker60 As New Threading.Thread(AddressOf Workload60)
        Dim worker61 As New Threading.Thread(AddressOf Workload61)
        ' worker62 through worker64 point at Workload62 through Workload64. Button4_Click also
        ' runs those three methods on its own threads, but here they are never started.
        Dim worker62 As New Threading.Thread(AddressOf Workload62)
        Dim worker63 As New Threading.Thread(AddressOf Workload63)
        Dim worker64 As New Threading.Thread(AddressOf Workload64)
        ' This box is modal, so no worker starts and no timing begins until the user presses OK.
        MessageBox.Show("Benchmarking will begin once you press OK. Please note" _
                        & " that it may take several minutes to complete the benchmark depending on the speed of your CPU. The application may become" _
                        & " unresponsive for a period of time during benchmarking; please leave the benchmark running.", "Smiles App", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Each branch sets a processor-affinity bit mask, one bit per processor. It then starts
        ' one worker fewer than the processor count, because this thread takes the remaining
        ' processor. Up to 34 processors the mask is 2^n - 1: for example, 4 processors give 15
        ' (binary 1111) and three workers, worker1 to worker3. With more than 34 processors no branch
        ' matches, so no worker starts and the affinity is left unchanged.
        If Environment.ProcessorCount = 1 Then
            ' With one processor no worker is started, so the timed loops run alone.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 1
        End If
        ' Mask 3 is binary 11, which selects processors 0 and 1. Those two processors serve
        ' worker1 and this method's own thread.
        If Environment.ProcessorCount = 2 Then
            ' Setting ProcessorAffinity limits the whole process, including this thread and every
            ' worker started after it. Workers can run only on the processors the mask selects.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 3
            ' Start returns at once. The worker runs concurrently while this thread goes on to the
            ' warm-up and the timed loops.
            worker1.Start()
        End If
        ' The If blocks are separate, not ElseIf, so every condition is tested. ProcessorCount has
        ' a single value, so at most one block runs. Three processors give mask 7, binary 111,
        ' together with worker1 and worker2.
        If Environment.ProcessorCount = 3 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 7
            worker1.Start()
            worker2.Start()
        End If
        If Environment.ProcessorCount = 4 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 15
            worker1.Start()
            worker2.Start()
            worker3.Start()
        End If
        ' Five processors give 2^5 - 1 = 31, binary 11111, with four workers. Along with this
        ' thread that makes five busy threads on five selected processors.
        If Environment.ProcessorCount = 5 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 31
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
        End If
        If Environment.ProcessorCount = 6 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 63
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
        End If
        ' Seven processors give 2^7 - 1 = 127 and six workers, worker1 through worker6.
        If Environment.ProcessorCount = 7 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 127
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
        End If
        ' Eight processors give 255, binary 11111111, and seven workers. The matching abort branch
        ' for 8 stops exactly worker1 through worker7.
        If Environment.ProcessorCount = 8 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 255
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
        End If
        If Environment.ProcessorCount = 9 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 511
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
        End If
        ' Ten processors give 1023, that is 2^10 - 1, and nine workers.
        If Environment.ProcessorCount = 10 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 1023
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
        End If
        If Environment.ProcessorCount = 11 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 2047
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
        End If
        If Environment.ProcessorCount = 12 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 4095
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
        End If
        If Environment.ProcessorCount = 13 Then
            ' Mask 8191 is 2^13 - 1, so bits 0 through 12 are set for 13 processors. The branch
            ' starts twelve workers, worker1 through worker12.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 8191
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
        End If
        If Environment.ProcessorCount = 14 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 16383
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
        End If
        If Environment.ProcessorCount = 15 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 32767
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
        End If
        ' Sixteen processors give 65535, binary sixteen ones, with fifteen workers. This is the
        ' largest count whose started workers all lie within the fifteen aborted again at the end
        ' of the method.
        If Environment.ProcessorCount = 16 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 65535
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
        End If
        ' This is the first branch that needs worker16. The abort branch for 17 processors later
        ' sets this same mask again before stopping the workers.
        If Environment.ProcessorCount = 17 Then
            ' 131071 is 2^17 - 1, so bits 0 through 16 select seventeen processors.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 131071
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
        End If
        If Environment.ProcessorCount = 18 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 262143
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
        End If
        If Environment.ProcessorCount = 19 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 524287
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
        End If
        ' Twenty processors give 1048575, that is 2^20 - 1, with nineteen workers.
        If Environment.ProcessorCount = 20 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 1048575
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
        End If
        If Environment.ProcessorCount = 21 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 2097151
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
        End If
        If Environment.ProcessorCount = 22 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 4194303
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
        End If
        If Environment.ProcessorCount = 23 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 8388607
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
        End If
        ' Twenty-four processors give 16777215, that is 2^24 - 1, with twenty-three workers.
        If Environment.ProcessorCount = 24 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 16777215
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
        End If
        If Environment.ProcessorCount = 25 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 33554431
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
        End If
        If Environment.ProcessorCount = 26 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 67108863
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
        End If
        If Environment.ProcessorCount = 27 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 134217727
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
        End If
        If Environment.ProcessorCount = 28 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 268435455
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
            worker27.Start()
        End If
        If Environment.ProcessorCount = 29 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 536870911
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
            worker27.Start()
            worker28.Start()
        End If
        If Environment.ProcessorCount = 30 Then
            ' Thirty processors give 1073741823, that is 2^30 - 1, with twenty-nine workers.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 1073741823
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
            worker27.Start()
            worker28.Start()
            worker29.Start()
        End If
        If Environment.ProcessorCount = 31 Then
            ' 2147483647 is 2^31 - 1, the largest Integer value, so this literal still needs no L
            ' suffix.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 2147483647
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
            worker27.Start()
            worker28.Start()
            worker29.Start()
            worker30.Start()
        End If
        If Environment.ProcessorCount = 32 Then
            ' The L suffix is needed from here on, because these masks exceed Integer's maximum of
            ' 2,147,483,647. The 31-processor mask, 2,147,483,647, still fits without it.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 4294967295L
            ' With 32 processors, 31 workers plus this thread fill the mask's 32 bits.
            ' ProcessorAffinity is an IntPtr, and a 32-bit process can hold only 32 bits in an
            ' IntPtr. Assigning this Long to it there raises OverflowException.
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
            worker27.Start()
            worker28.Start()
            worker29.Start()
            worker30.Start()
            worker31.Start()
        End If
        If Environment.ProcessorCount = 33 Then
            ' 8589934591 is 2^33 - 1, so 33 bits are set for 33 processors and 32 workers.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 8589934591L
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
            worker27.Start()
            worker28.Start()
            worker29.Start()
            worker30.Start()
            worker31.Start()
            worker32.Start()
        End If
        If Environment.ProcessorCount = 34 Then
            ' 17179869183 is 2^34 - 1, the widest mask in this method. It covers 34 processors: 33
            ' workers plus this thread.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 17179869183L
            worker1.Start()
            worker2.Start()
            worker3.Start()
            worker4.Start()
            worker5.Start()
            worker6.Start()
            worker7.Start()
            worker8.Start()
            worker9.Start()
            worker10.Start()
            worker11.Start()
            worker12.Start()
            worker13.Start()
            worker14.Start()
            worker15.Start()
            worker16.Start()
            worker17.Start()
            worker18.Start()
            worker19.Start()
            worker20.Start()
            worker21.Start()
            worker22.Start()
            worker23.Start()
            worker24.Start()
            worker25.Start()
            worker26.Start()
            worker27.Start()
            worker28.Start()
            worker29.Start()
            worker30.Start()
            worker31.Start()
            worker32.Start()
            worker33.Start()
        End If
        ' Timer4 is set to tick every 5,000 ms, that is every 5 seconds, while the benchmark runs.
        Timer4.Interval = 5000
        ' Nothing in this method sets Enabled back to False. The timer keeps running after the
        ' benchmark ends.
        Timer4.Enabled = True
        ' Button4_Click and Button5_Click also show Label16. Whichever run starts first makes it
        ' visible.
        Label16.Show()
        ' The status label is set before the long loops start. Once they begin, this thread does
        ' no other work until they finish.
        Label16.Text = "Benchmarking in progress."
        ' These locals all start at zero. Every loop adds and then subtracts the same amount, so
        ' each stays near zero and none of them overflows its type.
        Dim count As Decimal
        ' decimalValue takes the Decimal loop's additions. It is declared apart from the loop
        ' counter count, so the counter's stepping and the body's arithmetic are separate Decimal
        ' values.
        Dim decimalValue As Decimal
        ' integerValue is shared by all five Integer loops across the first and second sections.
        ' Each loop returns it to zero, so the next loop starts from the same value.
        Dim integerValue As Integer
        ' cores is a Long. The later product score * cores is therefore Long arithmetic, checked
        ' for overflow.
        Dim cores As Long
        ' doubleBase is never assigned, so it stays at its default of 0.0 for the whole method.
        Dim doubleBase As Double
        Dim doubleValue As Double
        ' longValue is reused by the untimed warm-up and the first timed Long loop. The warm-up
        ' leaves it at zero, so the timed loop begins from the same state.
        Dim longValue As Long
        ' Int16 is the same type as Short. shortValue is used only inside the four small loops of
        ' the first section.
        Dim shortValue As Int16
        ' This warm-up loop runs before firstStart is taken, so its billion iterations are not timed.
        ' Adding and then subtracting 1 leaves longValue at zero, so the Long never grows toward
        ' overflow.
        For counter As Int64 = 1 To 1000000000
            ' Long arithmetic is checked for overflow in VB by default. The value only moves
            ' between 0 and 1, far from either limit.
            longValue = longValue + 1
            longValue = longValue - 1
        Next
        ' The first timed section starts here and ends at firstEnd. It covers the Long loop, four
        ' Int16 loops, the Decimal loop and two Integer loops. Its tick count, firstTicks, feeds both
        ' TextBox3 and the 8.5e10 score term.
        Dim firstStart As DateTime = DateAndTime.Now()
        ' This loop makes 2,000,000,001 iterations. The Int64 counter holds these bounds with room
        ' to spare.
        For counter As Int64 = -1000000000 To 1000000000
            ' This Long loop accounts for roughly a third of the iterations timed in firstTicks.
            ' The other large part is the two Integer loops below.
            longValue = longValue + 1
            longValue = longValue - 1
        Next
        ' The Int16 counter must stay within -32768..32767. Bounds outside that range would
        ' overflow the counter itself, not just shortValue. These short loops of 2,001 and 20,001
        ' iterations add little time next to the billion-iteration loops.
        For counter As Int16 = -1000 To 1000
            ' The literal 1 is an Integer, so shortValue + 1 is computed as Integer. The result is
            ' then narrowed back into Int16 on assignment. The values 1 and 0 always fit, so the
            ' narrowing never throws.
            shortValue = shortValue + 1
            shortValue = shortValue - 1
        Next
        ' 20,001 iterations from -10000 to 10000. Both bounds lie well inside Int16's range of
        ' -32768 to 32767.
        For counter As Int16 = -10000 To 10000
            shortValue = shortValue + 1
            shortValue = shortValue - 1
        Next
        ' Together the four Int16 loops run 2,001 + 20,001 + 2,001 + 20,001 = 44,004 iterations.
        For counter As Int16 = -1000 To 1000
            shortValue = shortValue + 1
            shortValue = shortValue - 1
        Next
        ' This is the last Int16 loop. shortValue leaves it at zero, as it left each earlier one.
        For counter As Int16 = -10000 To 10000
            shortValue = shortValue + 1
            shortValue = shortValue - 1
        Next
        ' Because count is Decimal, the loop's own increment and comparison are Decimal
        ' operations. The loop makes 10,000,001 iterations.
        For count = 0 To 10000000
            ' 0.1 is a Double literal, and Decimal combined with Double yields Double in VB. Each
            ' line therefore adds in Double and converts the sum back to Decimal on assignment, so
            ' every iteration includes two type conversions.
            decimalValue = decimalValue + 0.1
            ' The subtraction takes the same Double route as the addition. The Decimal loop counts
            ' toward firstTicks alongside the integer loops.
            decimalValue = decimalValue - 0.1
        Next
        ' An Integer counter from -1,000,000,000 to 1,000,000,000 makes 2,000,000,001 iterations.
        ' The upper bound must stay below Integer's maximum of 2,147,483,647, or the counter
        ' overflows.
        For number1 As Integer = -1000000000 To 1000000000
            ' Integer addition is overflow-checked. integerValue stays between 0 and 1, so the
            ' check never fires across the 2,000,000,001 iterations.
            integerValue = integerValue + 1
            integerValue = integerValue - 1
        Next
        ' The counter is named number here and number1 in the loop above. Both are scoped to their
        ' own For statement, so a later loop can use the name number again.
        For number As Integer = -1000000000 To 1000000000
            integerValue = integerValue + 1
            integerValue = integerValue - 1
        Next
        ' The loops above finish before this timestamp, so only their work lies between firstStart and
        ' firstEnd.
        Dim firstEnd As DateTime = DateAndTime.Now()
        ' Both timestamps come from DateTime.Now, the local wall clock. If the system clock is
        ' adjusted during the section, the tick difference grows or shrinks by the size of that
        ' adjustment.
        Dim firstTicks As Long = firstEnd.Ticks - firstStart.Ticks
        ' Ticks are 100 ns, so dividing by 10,000,000 gives seconds. For example, 152,000,000
        ' ticks show as 15.2. The text comes from Double-to-String conversion and follows the
        ' current culture's decimal separator.
        TextBox3.Text = firstTicks / TimeSpan.TicksPerSecond
        ' When this runs from the button click, this thread cannot return to the message loop
        ' until all the loops finish. Refresh forces the result to paint now rather than at the
        ' end.
        TextBox3.Parent.Refresh()
        ' The second integer section runs three Integer loops, 6,000,000,003 iterations in all.
        ' Its tick count, secondTicks, is shown in TextBox2 and feeds the 9.5e10 score term.
        Dim secondStart As DateTime = DateAndTime.Now()
        ' Each of the three loops makes 2,000,000,001 iterations. secondTicks is therefore roughly
        ' 1.5 times what the two Integer loops alone add to firstTicks.
        For number As Integer = -1000000000 To 1000000000
            integerValue = integerValue + 1
            integerValue = integerValue - 1
        Next
        ' Second of three identical loops. integerValue re-enters at zero and leaves at zero.
        For number As Integer = -1000000000 To 1000000000
            integerValue = integerValue + 1
            integerValue = integerValue - 1
        Next
        ' This is the last loop in the second section. No other work comes between it and
        ' secondEnd.
        For number As Integer = -1000000000 To 1000000000
            integerValue = integerValue + 1
            integerValue = integerValue - 1
        Next
        ' secondEnd is read directly after the third loop. The Refresh and text updates that
        ' follow are not part of secondTicks.
        Dim secondEnd As DateTime = DateAndTime.Now()
        ' secondTicks is the divisor of the 9.5e10 score term. Taking 19 s, or 190,000,000 ticks,
        ' as an example, that term is 9.5e10 / 1.9e8 = 500.
        Dim secondTicks As Long = secondEnd.Ticks - secondStart.Ticks
        ' Long divided by Long with VB's / operator gives a Double, so fractional seconds are
        ' kept. For example, 190,000,000 ticks shows as 19.
        TextBox2.Text = secondTicks / TimeSpan.TicksPerSecond
        ' This repaint happens before the floating-point loops start. The second integer time is
        ' therefore visible during the longest section.
        TextBox2.Parent.Refresh()
        ' The floating-point section runs six loops of 1,000,000,000 iterations each, timed from
        ' start to endtime. The loop counter fact is a Double. Whole numbers up to 2^53 are exact
        ' in a Double, so the bound 1e9 is reached exactly and each loop ends after the right
        ' count.
        Dim start As DateTime = DateAndTime.Now ' Get current time
        ' fact is declared once and reused by all six loops. Each For statement resets it to 1.0
        ' at the start.
        Dim fact As Double
        ' The # suffix makes both bounds Double literals. The step defaults to 1, and since fact
        ' is a Double the comparison against the upper bound is done in Double.
        For fact = 1.0# To 1000000000.0#
            ' Both lines read doubleBase, which is never assigned and stays zero. Each iteration
            ' therefore stores 12.568 and then -12.568 into doubleValue, and no rounding error builds up
            ' across iterations.
            doubleValue = doubleBase + 12.568
            ' This assignment overwrites the one above. After every iteration doubleValue holds
            ' -12.568, and it is not read anywhere after the loops.
            doubleValue = doubleBase - 12.568
        Next
        ' This is the second of six identical loops. Together the six run 6,000,000,000
        ' iterations, all inside diff.
        For fact = 1.0# To 1000000000.0#
            doubleValue = doubleBase + 12.568
            doubleValue = doubleBase - 12.568
        Next
        For fact = 1.0# To 1000000000.0#
            doubleValue = doubleBase + 12.568
            doubleValue = doubleBase - 12.568
        Next
        For fact = 1.0# To 1000000000.0#
            doubleValue = doubleBase + 12.568
            doubleValue = doubleBase - 12.568
        Next
        For fact = 1.0# To 1000000000.0#
            doubleValue = doubleBase + 12.568
            doubleValue = doubleBase - 12.568
        Next
        ' This is the sixth and last floating-point loop. endtime is taken right after it.
        For fact = 1.0# To 1000000000.0#
            doubleValue = doubleBase + 12.568
            doubleValue = doubleBase - 12.568
        Next
        ' This timestamp closes the floating-point section. The aborts that follow come after it,
        ' so thread shutdown is not counted in diff.
        Dim endtime As DateTime = DateAndTime.Now ' Time when computation ended
        ' Each branch aborts the same workers that the matching start branch above started, so the
        ' count of stopped threads follows the count of started ones. The stop happens after
        ' endtime is recorded, so it is not part of any timed section.
        If Environment.ProcessorCount = 1 Then
            ' Only the one-processor branch does no Abort, because no worker was started for that
            ' count.
            cores = 1
        End If
        ' For two processors, only worker1 was started, so only worker1 is stopped here.
        If Environment.ProcessorCount = 2 Then
            worker1.Abort()
            cores = 2
        End If
        If Environment.ProcessorCount = 3 Then
            worker1.Abort()
            worker2.Abort()
            cores = 3
        End If
        ' For four processors, worker1 through worker3 are aborted and cores is set to 4, the same
        ' value ProcessorCount gives later.
        If Environment.ProcessorCount = 4 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            cores = 4
        End If
        If Environment.ProcessorCount = 5 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            cores = 5
        End If
        If Environment.ProcessorCount = 6 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            cores = 6
        End If
        If Environment.ProcessorCount = 7 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            cores = 7
        End If
        ' Eight processors stop worker1 through worker7 and set cores to 8. With the 1300
        ' per-thread example, that leads to the 10400 shown.
        If Environment.ProcessorCount = 8 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            cores = 8
        End If
        If Environment.ProcessorCount = 9 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            cores = 9
        End If
        If Environment.ProcessorCount = 10 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            cores = 10
        End If
        If Environment.ProcessorCount = 11 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            cores = 11
        End If
        If Environment.ProcessorCount = 12 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            cores = 12
        End If
        If Environment.ProcessorCount = 13 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            cores = 13
        End If
        If Environment.ProcessorCount = 14 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            cores = 14
        End If
        If Environment.ProcessorCount = 15 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            cores = 15
        End If
        ' The 16-processor branch is the last one that assigns cores. From 17 up, the branches
        ' leave cores unchanged, and it receives its value from the assignment after all the
        ' branches.
        If Environment.ProcessorCount = 16 Then
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            cores = 16
        End If
        ' From 17 processors up, each abort branch first sets the same mask that the matching
        ' start branch already set. The process affinity is therefore the same after this branch
        ' as it was before.
        If Environment.ProcessorCount = 17 Then
            ' 131071 equals the mask set at the start for 17 processors, so this assignment
            ' changes no processor selection.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 131071
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
        End If
        If Environment.ProcessorCount = 18 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 262143
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
        End If
        If Environment.ProcessorCount = 19 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 524287
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
        End If
        If Environment.ProcessorCount = 20 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 1048575
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
        End If
        If Environment.ProcessorCount = 21 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 2097151
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
        End If
        If Environment.ProcessorCount = 22 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 4194303
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
        End If
        If Environment.ProcessorCount = 23 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 8388607
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
        End If
        If Environment.ProcessorCount = 24 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 16777215
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
        End If
        If Environment.ProcessorCount = 25 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 33554431
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
        End If
        If Environment.ProcessorCount = 26 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 67108863
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
        End If
        If Environment.ProcessorCount = 27 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 134217727
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
        End If
        If Environment.ProcessorCount = 28 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 268435455
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
            worker27.Abort()
        End If
        If Environment.ProcessorCount = 29 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 536870911
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
            worker27.Abort()
            worker28.Abort()
        End If
        If Environment.ProcessorCount = 30 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 1073741823
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
            worker27.Abort()
            worker28.Abort()
            worker29.Abort()
        End If
        If Environment.ProcessorCount = 31 Then
            ' This mask equals Integer.MaxValue, just as in the matching start branch for 31
            ' processors.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 2147483647
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
            worker27.Abort()
            worker28.Abort()
            worker29.Abort()
            worker30.Abort()
        End If
        If Environment.ProcessorCount = 32 Then
            ' The L suffix is needed for the same reason as at the start: 4294967295 exceeds
            ' Integer's range.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 4294967295L
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
            worker27.Abort()
            worker28.Abort()
            worker29.Abort()
            worker30.Abort()
            worker31.Abort()
        End If
        If Environment.ProcessorCount = 33 Then
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 8589934591L
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
            worker27.Abort()
            worker28.Abort()
            worker29.Abort()
            worker30.Abort()
            worker31.Abort()
            worker32.Abort()
        End If
        If Environment.ProcessorCount = 34 Then
            ' Thirty-four processors: the same 2^34 - 1 mask is set again, and worker1 through
            ' worker33 are stopped.
            System.Diagnostics.Process.GetCurrentProcess().ProcessorAffinity = 17179869183L
            worker1.Abort()
            worker2.Abort()
            worker3.Abort()
            worker4.Abort()
            worker5.Abort()
            worker6.Abort()
            worker7.Abort()
            worker8.Abort()
            worker9.Abort()
            worker10.Abort()
            worker11.Abort()
            worker12.Abort()
            worker13.Abort()
            worker14.Abort()
            worker15.Abort()
            worker16.Abort()
            worker17.Abort()
            worker18.Abort()
            worker19.Abort()
            worker20.Abort()
            worker21.Abort()
            worker22.Abort()
            worker23.Abort()
            worker24.Abort()
            worker25.Abort()
            worker26.Abort()
            worker27.Abort()
            worker28.Abort()
            worker29.Abort()
            worker30.Abort()
            worker31.Abort()
            worker32.Abort()
            worker33.Abort()
        End If
        ' This assignment replaces whatever the branches above set. The multiplier is therefore
        ' always Environment.ProcessorCount, whichever branch ran.
        cores = Environment.ProcessorCount()
        ' This is the floating-point section's length in ticks. It is shown as seconds in TextBox4
        ' and used as the 3e10 score term's divisor.
        Dim diff As Long = (endtime.Ticks - start.Ticks)
        ' With a 10 s floating-point section, diff is 100,000,000 ticks. TextBox4 then shows 10,
        ' and the 3e10 score term is 300.
        TextBox4.Text = diff / TimeSpan.TicksPerSecond
        ' The score sums three terms, each a constant divided by a section's tick count, so a
        ' faster section gives a larger score. A tick is 100 ns, so each term is the constant
        ' divided by 10,000,000 and then by the seconds: 3,000 over the floating-point seconds,
        ' 8,500 over the first integer section's seconds, and 9,500 over the second's. For
        ' example, 10 s, 17 s and 19 s give 300 + 500 + 500 = 1300. The VB "/" operator and 10 ^
        ' 10 both work in Double. A section measured as zero ticks would make its term infinite,
        ' and converting that to Long throws an OverflowException. The conversion rounds to the
        ' nearest whole number.
        Dim score As Long = (3 * (10 ^ 10) / diff) + (8.5 * (10 ^ 10) / firstTicks) + (9.5 * 10 ^ 10 / secondTicks)
        ' The per-thread score is multiplied by the processor count set just above. With the 1300
        ' example on 8 processors, this shows 10400.
        TextBox6.Text = score * cores
        ' These fifteen Abort calls run for every processor count and come after TextBox6 already
        ' holds the score. They cover worker1 through worker15 whichever branch ran above.
        worker1.Abort()
        worker2.Abort()
        worker3.Abort()
        worker4.Abort()
        worker5.Abort()
        worker6.Abort()
        worker7.Abort()
        worker8.Abort()
        worker9.Abort()
        worker10.Abort()
        worker11.Abort()
        worker12.Abort()
        worker13.Abort()
        worker14.Abort()
        ' worker15 is the last worker in this block. Workers 16 and up are stopped only by the
        ' count-specific branches before the score.
        worker15.Abort()
        ' The status label changes only after every section has been timed and the score has been
        ' written.
        Label16.Text = "Benchmark 2 complete."
        ' Button5 starts the single-core run. That run reads TextBox6 as Score1 through an
        ' implicit conversion to Long, so TextBox6 must already hold the whole number written
        ' above.
        Button5.Show()
        ' Button2 is hidden once the run completes, and Button5 takes its place.
        Button2.Hide()
        ' TextBox5 copies the scaled score from TextBox6, so it holds the same value as the score
        ' shown.
        TextBox5.Text = TextBox6.Text
        ' TextBox8 is filled by the Button5 run. Until that run completes, this copies whatever
        ' TextBox8 currently holds into TextBox9.
        TextBox9.Text = TextBox8.Text
        ' Completion is announced only after the score is in TextBox6 and copied to TextBox5.
        MessageBox.Show("Benchmark 2 completed!", "Smiles App", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
