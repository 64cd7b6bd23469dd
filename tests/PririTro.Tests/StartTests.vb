''' <summary>
''' Checks the state Form1 is in right after it is shown: its timer runs, Button4 is the only
''' benchmark button visible, and the listed labels, time boxes and hover pictures are hidden.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormOpensInItsStartState()
        UiThread.Run(
            Sub()
                Dim form As Form1 = ShowMainForm()
                ' Runs messages queued by Show, so the state is read after they are handled.
                Application.DoEvents()
                Assert.True(form.Timer1.Enabled)
                Assert.True(form.Button4.Visible)
                Assert.False(form.Button2.Visible)
                Assert.False(form.Button5.Visible)
                For Each hidden As Control In New Control() {form.Label17, form.TextBox7, form.TextBox11, form.TextBox8, form.PictureBox2,
                        form.PictureBox4, form.PictureBox6, form.Label16, form.TextBox6, form.TextBox12, form.TextBox10}
                    Assert.False(hidden.Visible, hidden.Name)
                Next
                form.Close()
            End Sub)
    End Sub

End Class
