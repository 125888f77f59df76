''' <summary>
''' Sets the band counts p3 to p9 and the mean in thePublic, shows scorepict, and reads screen
''' pixels to check the drawn chart. It also checks that a double-click closes the chart and that an
''' empty chart shows its message. Raise calls Form's protected On methods through reflection, so
''' the events fire without any input.
''' </summary>
Public Class ScorepictTests
    Private Shared Sub Bands(ByVal ParamArray counts() As Integer)
        thePublic.p3 = counts(0) : thePublic.p4 = counts(1) : thePublic.p5 = counts(2) : thePublic.p6 = counts(3)
        thePublic.p7 = counts(4) : thePublic.p8 = counts(5) : thePublic.p9 = counts(6)
    End Sub

    ' Raises one of the chart's events as Windows Forms does.
    Private Shared Sub Raise(ByVal pict As scorepict, ByVal method As String, ByVal e As EventArgs)
        GetType(Form).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pict, {e})
    End Sub

    ' Lets the shown chart paint itself.
    Private Shared Sub Paint()
        For i = 1 To 20
            ' Pumps messages for about 400 ms, so the first paint reaches the screen before it is
            ' copied.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    <Fact>
    Public Sub DrawsTheCurveOfTheBandsAndTheMean()
        Bands(0, 1, 0, 2, 4, 2, 0)
        thePublic.EE = 73
        Dim pict As New scorepict
        pict.Show()
        Paint()
        Dim screen As New Bitmap(pict.ClientSize.Width, pict.ClientSize.Height)
        Using g = Graphics.FromImage(screen)
            g.CopyFromScreen(pict.PointToScreen(Point.Empty), Point.Empty, pict.ClientSize)
        End Using
        ' Accepts the colour anywhere in the 5×5 square around the point, so a line a pixel or two
        ' off still matches.
        Dim near = Function(x As Integer, y As Integer, c As Color) Enumerable.Range(-2, 5).Any(
            Function(dx) Enumerable.Range(-2, 5).Any(Function(dy) screen.GetPixel(x + dx, y + dy).ToArgb() = c.ToArgb()))
        ' hi 4 gives 75 pixels a student; the mean 73 shifts each band's point 8 pixels left.
        Assert.True(near(230 - 8, 275, Color.Blue))
        ' The counts 1, 2, 4 and 2 for p4, p6, p7 and p8 sit 75 pixels per student above y 350,
        ' giving 275, 200, 50 and 200. The bands are 40 pixels apart, starting from 230.
        Assert.True(near(310 - 8, 200, Color.Blue))
        Assert.True(near(350 - 8, 50, Color.Blue))
        Assert.True(near(390 - 8, 200, Color.Blue))
        ' The mean line is at x = 50 + 4×73 = 342, with four pixels per mark.
        Assert.True(near(50 + 73 * 4, 100, Color.DarkGreen))
        ' At x 342 the curve is at p7's height of 50, so y 200 there must not be blue.
        Assert.False(near(350 - 8, 200, Color.Blue))
        Raise(pict, "OnDoubleClick", EventArgs.Empty)
        Assert.True(pict.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaysSoWhenThereAreNoMarks()
        Bands(0, 0, 0, 0, 0, 0, 0)
        Dim pict As New scorepict
        Using g = pict.CreateGraphics()
            ' A repaint after the message box is closed does not bring it back.
            Assert.Single(Answer(Sub()
                                     Raise(pict, "OnPaint", New PaintEventArgs(g, pict.ClientRectangle))
                                     Raise(pict, "OnPaint", New PaintEventArgs(g, pict.ClientRectangle))
                                 End Sub, Reply(DialogResult.OK), Reply(DialogResult.OK)))
        End Using
    End Sub
End Class
