''' <summary>
''' Drives Form1's three benchmark buttons in the order the form reveals them (Button4, then
''' Button2, then Button5) and checks each score against the times the form displays. A timer on the
''' same thread clicks OK on every open message box, so the boxes shown around each run don't hold
''' the test. Each expected score is a sum of fixed constants divided by the displayed times in
''' ticks, then scaled by a processor count. The last check is that the total equals the three
''' scores added.
''' </summary>
Public Class BenchmarkTests

    <Fact>
    Public Sub ThreeBenchmarksRunInTurnAndScoreTheirTimes()
        UiThread.Run(
            Sub()
                Dim form As Form1 = ShowMainForm()
                Dim answered As Integer = 0
                ' Ticks come through the message loop, which keeps running inside a modal message
                ' box, so this handler can close the box that PerformClick is waiting on.
                Using answer As New Timer With {.Interval = 200}
                    ' A person presses OK on each message box, before and after each run.
                    AddHandler answer.Tick,
                        Sub()
                            For Each box As Form In OpenForms().Where(Function(f) f.GetType().Name = "MessageBoxForm")
                                box.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                                answered += 1
                            Next
                        End Sub
                    answer.Start()

                    form.Button4.PerformClick()
                    Assert.True(form.Button2.Visible)
                    Dim processors As Long = Math.Min(Environment.ProcessorCount, 4)
                    ' With TextBox10 at 1.1 s (11,000,000 ticks) and TextBox12 at 0.9 s (9,000,000
                    ' ticks), each quotient is 10,000, giving 20,000 times the capped processor
                    ' count.
                    Assert.Equal(CLng(110000000000.0 / Ticks(form.TextBox10) + 90000000000.0 / Ticks(form.TextBox12)) * processors, CLng(form.TextBox14.Text))

                    form.Button2.PerformClick()
                    Assert.True(form.Button5.Visible)
                    Assert.Equal(CLng(30000000000.0 / Ticks(form.TextBox4) + 85000000000.0 / Ticks(form.TextBox3) + 95000000000.0 / Ticks(form.TextBox2)) * Environment.ProcessorCount, CLng(form.TextBox6.Text))
                    Assert.Equal(form.TextBox6.Text, form.TextBox5.Text)

                    form.Button5.PerformClick()
                    ' This score is always scaled by 4, whatever the machine's processor count.
                    Assert.Equal(CLng(70000000000.0 / Ticks(form.TextBox7) + 25000000000.0 / Ticks(form.TextBox11) + 95000000000.0 / Ticks(form.TextBox1)) * 4, CLng(form.TextBox8.Text))
                    Assert.Equal(form.TextBox8.Text, form.TextBox9.Text)
                    Assert.Equal(CLng(form.TextBox14.Text) + CLng(form.TextBox6.Text) + CLng(form.TextBox8.Text), CLng(form.TextBox13.Text))
                End Using
                ' Two boxes per run for three runs; any extra box raises the count and fails.
                Assert.Equal(6, answered)
                form.Close()
            End Sub)
    End Sub

    ' A time shown in seconds, back in the 100 ns ticks it was measured in.
    Private Function Ticks(ByVal box As TextBox) As Long
        ' A text of 0.5 gives 5,000,000 ticks.
        Return CLng(CDbl(box.Text) * TimeSpan.TicksPerSecond)
    End Function

End Class
