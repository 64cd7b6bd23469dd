''' <summary>
''' Checks Form1's menus and picture buttons. Each results view shows only its own group of time
''' boxes, About Us opens Form4, and the picture buttons react to real pointer events sent through
''' xdotool: hovering shows a picture, and pressing the menu picture drops the menu down.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub ResultsViewsShowTheirGroupOfTimesAndHideTheOthers()
        UiThread.Run(
            Sub()
                Dim form As Form1 = ShowMainForm()
                ' Each menu item maps to the time boxes it alone should show.
                Dim views = New Dictionary(Of ToolStripMenuItem, Control()) From {
                    {form.MultithreadedBenchmarkToolStripMenuItem1, New Control() {form.TextBox3, form.TextBox2, form.TextBox4}},
                    {form.SinglethreadedBenchmarkToolStripMenuItem1, New Control() {form.TextBox7, form.TextBox1, form.TextBox11}},
                    {form.ThreadedBenchmarkToolStripMenuItem, New Control() {form.TextBox12, form.TextBox10}}}
                For Each view In views
                    view.Key.PerformClick()
                    For Each group In views.Values
                        For Each box As Control In group
                            ' Every group is checked after each click, so a view that leaves an
                            ' earlier group visible fails; the message names the menu item and the
                            ' box.
                            Assert.True(box.Visible = (group Is view.Value), view.Key.Text & ": " & box.Name)
                        Next
                    Next
                Next
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutUsOpensForm4()
        UiThread.Run(
            Sub()
                Dim form As Form1 = ShowMainForm()
                form.AboutUsToolStripMenuItem1.PerformClick()
                ' Single fails if Form4 opened twice or not at all.
                Dim about As Form = OpenForms().OfType(Of Form4)().Single()
                Assert.True(about.Visible)
                about.Close()
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub HoveringAPictureButtonShowsItsPictureAndPressingTheMenuPictureDropsTheMenuDown()
        UiThread.Run(
            Sub()
                Dim form As Form1 = ShowMainForm()
                ' Lets pending layout and paint messages run, so the screen coordinates below are
                ' current.
                Application.DoEvents()
                ' Two pixels inside the client area's bottom-right corner; the test relies on no
                ' picture button lying there, so moving here must hide the hover picture.
                Dim away As Point = form.PointToScreen(New Point(form.ClientSize.Width - 2, form.ClientSize.Height - 2))
                ' In each pair, the first is the button and the second the picture shown while the
                ' pointer is over it.
                For Each pair In {({form.PictureBox1, form.PictureBox2}), ({form.PictureBox3, form.PictureBox4}), ({form.PictureBox5, form.PictureBox6})}
                    Dim button As PictureBox = pair(0), hover As PictureBox = pair(1)
                    Pointer("mousemove", button.PointToScreen(New Point(button.Width \ 2, button.Height \ 2)))
                    ' Pointer events reach the form through the display, not at once, so the loop
                    ' pumps messages for up to two seconds before judging.
                    Assert.True(WaitFor(Function() hover.Visible), button.Name)
                    Pointer("mousemove", away)
                    Assert.True(WaitFor(Function() Not hover.Visible), button.Name)
                Next
                Pointer("mousemove", form.PictureBox3.PointToScreen(New Point(5, 5)))
                ' Without coordinates, the press happens where the pointer already is, on
                ' PictureBox3.
                Pointer("mousedown 1", Nothing)
                Assert.True(WaitFor(Function() form.MenuToolStripMenuItem.DropDown.Visible))
                ' Releasing before closing leaves the display's button unpressed for later tests.
                Pointer("mouseup 1", Nothing)
                form.Close()
            End Sub)
    End Sub

    ' Moves or presses the pointer on the display, as a person does with the mouse.
    Private Sub Pointer(ByVal action As String, ByVal place As Point?)
        ' Produces, for example, "mousemove 120 340", or just "mousedown 1" when no place is
        ' given.
        Dim arguments As String = action & If(place.HasValue, " " & place.Value.X & " " & place.Value.Y, "")
        ' Waiting for exit makes sure the event has been sent before the caller starts polling.
        Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False}).WaitForExit()
    End Sub

End Class
