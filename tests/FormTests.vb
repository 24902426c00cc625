''' <summary>
''' What the paint window does, through frmPBrush as the program opens it: the mouse on picDrawing is
''' the pen (the tablet stand-in turns its events into pen events), and the picture is read back
''' through picDrawing.DrawToBitmap, which paints it from the kept bitmap.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' The form is shown, not only constructed, so its controls get window handles; DrawToBitmap
    ''' and the screen copy in the repaint test both need a created window.
    ''' </summary>
    Private Shared Function Open() As frmPBrush
        Dim f As New frmPBrush
        f.Show()
        Return f
    End Function

    Private Shared Sub Mouse(ByVal f As frmPBrush, ByVal kind As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("On" & kind, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.picDrawing, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>The tip or the eraser end goes down at the first x, y pair, moves through the rest and lifts at the last.</summary>
    Private Shared Sub Drag(ByVal f As frmPBrush, ByVal button As MouseButtons, ByVal ParamArray xy() As Integer)
        Mouse(f, "MouseDown", button, xy(0), xy(1))
        For i As Integer = 2 To xy.Length - 2 Step 2
            Mouse(f, "MouseMove", button, xy(i), xy(i + 1))
        Next
        Mouse(f, "MouseUp", button, xy(xy.Length - 2), xy(xy.Length - 1))
    End Sub

    Private Shared Function Picture(ByVal f As frmPBrush) As Bitmap
        ' The bitmap takes picDrawing's size, which the start test expects to be 480 by 400.
        Dim pic As New Bitmap(f.picDrawing.Width, f.picDrawing.Height)
        f.picDrawing.DrawToBitmap(pic, New Rectangle(Point.Empty, pic.Size))
        Return pic
    End Function

    Private Shared Function Thickness(ByVal pic As Bitmap, ByVal x As Integer, ByVal y As Integer) As Integer
        ' Counts dark pixels, with brightness under 0.3, in column x from y - 20 to y + 20. For a
        ' horizontal stroke through y, this is its width in pixels. y must lie between 20 and the
        ' height minus 21, or GetPixel throws.
        Return Enumerable.Range(y - 20, 41).Count(Function(i) pic.GetPixel(x, i).GetBrightness() < 0.3)
    End Function

    ''' <summary>Presses the prompt's button by its text once the prompt shows; drags on the picture first.</summary>
    Private Shared Sub Answer(ByVal f As frmPBrush, ByVal choice As RadioButton, ByVal reply As String)
        ' Checking the option brings the prompt up. If that prompt is modal, the Checked
        ' assignment does not return until the prompt closes, so the timer is started first and
        ' its ticks watch for any open form other than f.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each box As Form In Application.OpenForms
                                   If box IsNot f Then
                                       ' Stopped before acting, so a later tick cannot press a
                                       ' second button. The drag runs while the prompt is still
                                       ' open.
                                       t.Stop()
                                       Drag(f, MouseButtons.Left, 10, 200, 470, 200)
                                       box.Controls.OfType(Of Button)().First(Function(b) b.Text = reply).PerformClick()
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        choice.Checked = True
    End Sub

    <Fact> Public Sub StartShowsTheStartingChoicesAndABlankWhitePicture()
        Using f As frmPBrush = Open()
            Assert.True(f.optTool1.Checked And f.optPenSize2.Checked And f.optColor1.Checked And f.optTexture1.Checked)
            Assert.NotEqual(0, f.TabletCtl.Enable)
            Dim pic As Bitmap = Picture(f)
            Assert.Equal(New Size(480, 400), pic.Size)
            Assert.Equal(Color.White.ToArgb(), pic.GetPixel(240, 200).ToArgb())
        End Using
    End Sub

    <Fact> Public Sub EveryPenToolDrawsItsStroke()
        Using f As frmPBrush = Open()
            ' Spray (optTool8) and the eraser (optTool10) have their own tests. Rows sit 45 pixels
            ' apart, more than Thickness's 41-pixel window, so a row's count never picks up its
            ' neighbour.
            Dim tools() As RadioButton = {f.optTool1, f.optTool2, f.optTool3, f.optTool4, f.optTool5, f.optTool6, f.optTool7, f.optTool9}
            For i As Integer = 0 To tools.Length - 1
                tools(i).Checked = True
                Drag(f, MouseButtons.Left, 20, 30 + i * 45, 300, 30 + i * 45)
            Next
            Dim pic As Bitmap = Picture(f)
            For i As Integer = 0 To tools.Length - 1
                Assert.True(Thickness(pic, 160, 30 + i * 45) > 0, tools(i).Name)
            Next
            Assert.Same(f.imgPipeTr.Image, f.PBrushCtl9.BrTransparencyBmp)
            Assert.Same(f.imgPipeLS.Image, f.PBrushCtl9.BrLightShadeBmp)
        End Using
    End Sub

    <Fact> Public Sub SprayScattersDotsAroundTheStroke()
        Using f As frmPBrush = Open()
            f.optTool8.Checked = True
            Drag(f, MouseButtons.Left, 20, 200, 400, 200)
            Dim pic As Bitmap = Picture(f)
            ' line counts the columns that have a dark pixel near the path. gaps counts pixels on
            ' the centre row that stay near white, which a solid stroke would not leave. beside
            ' looks 10 pixels off the path for scattered dots.
            Dim line As Integer = Enumerable.Range(20, 380).Count(Function(x) Thickness(pic, x, 200) > 0)
            Dim gaps As Integer = Enumerable.Range(20, 380).Count(Function(x) pic.GetPixel(x, 200).GetBrightness() > 0.9)
            Dim beside As Integer = Enumerable.Range(20, 380).Count(Function(x) pic.GetPixel(x, 210).GetBrightness() < 0.3)
            Assert.True(line > 100 And gaps > 0 And beside > 0)
        End Using
    End Sub

    <Fact> Public Sub EraserToolErasesInTheEraserSizeUntilAPenIsChosen()
        Using f As frmPBrush = Open()
            Drag(f, MouseButtons.Left, 20, 100, 400, 100)
            f.optTool10.Checked = True
            Drag(f, MouseButtons.Left, 200, 50, 200, 150)
            f.optTool2.Checked = True
            Drag(f, MouseButtons.Left, 300, 50, 300, 150)
            Dim pic As Bitmap = Picture(f)
            ' Column 192 is 8 pixels left of the eraser's centre line at x = 200. It must be fully
            ' cleared, while column 250 keeps the first stroke.
            Assert.Equal(0, Thickness(pic, 192, 100))
            Assert.True(Thickness(pic, 250, 100) > 0)
            Assert.True(Thickness(pic, 300, 75) > 0)
        End Using
    End Sub

    <Fact> Public Sub EraserEndErasesWhateverToolIsChosenAndTheToolStays()
        Using f As frmPBrush = Open()
            f.optTool3.Checked = True
            Drag(f, MouseButtons.Left, 20, 100, 400, 100)
            Drag(f, MouseButtons.Right, 200, 50, 200, 150, 300, 150)
            Drag(f, MouseButtons.Left, 300, 50, 300, 150)
            Dim pic As Bitmap = Picture(f)
            Assert.Equal(0, Thickness(pic, 192, 100))
            Assert.True(Thickness(pic, 300, 75) > 0)
            Assert.True(f.optTool3.Checked)
        End Using
    End Sub

    <Fact> Public Sub PenSizeSetsTheWidthOfTheCurrentAndTheNextTool()
        Using f As frmPBrush = Open()
            f.optPenSize1.Checked = True
            Drag(f, MouseButtons.Left, 20, 50, 400, 50)
            f.optPenSize3.Checked = True
            Drag(f, MouseButtons.Left, 20, 150, 400, 150)
            f.optTool3.Checked = True
            Drag(f, MouseButtons.Left, 20, 250, 400, 250)
            Dim pic As Bitmap = Picture(f)
            ' The expected widths are 2 to 4 for size 1 and 8 to 10 for size 3. Switching to tool
            ' 3 while size 3 is still chosen gives 7 to 9.
            Assert.InRange(Thickness(pic, 200, 50), 2, 4)
            Assert.InRange(Thickness(pic, 200, 150), 8, 10)
            Assert.InRange(Thickness(pic, 200, 250), 7, 9)
        End Using
    End Sub

    <Fact> Public Sub ColourStaysWithTheNextPenAndTheEraserHasNone()
        Using f As frmPBrush = Open()
            f.optColor5.Checked = True
            f.optTool2.Checked = True
            Drag(f, MouseButtons.Left, 20, 100, 400, 100)
            f.optTool10.Checked = True
            f.optColor2.Checked = True
            Drag(f, MouseButtons.Left, 200, 50, 200, 150)
            f.optTool1.Checked = True
            Drag(f, MouseButtons.Left, 20, 300, 400, 300)
            Dim pic As Bitmap = Picture(f)
            ' Colour 5 is expected to draw red. Colour 2, chosen while the eraser was active, must
            ' reach the next pen as blue. Meanwhile the eraser leaves white on the starting paper.
            Assert.Equal(Color.Red.ToArgb(), pic.GetPixel(100, 100).ToArgb())
            Assert.Equal(Color.White.ToArgb(), pic.GetPixel(200, 100).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), pic.GetPixel(100, 300).ToArgb())
        End Using
    End Sub

    <Fact> Public Sub TextureAsksWhetherToClearAndNoStrokeIsDrawnMeanwhile()
        Using f As frmPBrush = Open()
            Drag(f, MouseButtons.Left, 20, 100, 400, 100)
            f.optTool10.Checked = True
            ' The drag inside Answer happens while the prompt is open, so the white pixel kept at
            ' (300, 200) shows that no stroke was drawn. The eraser afterwards paints the new
            ' paper's tint rather than white.
            Answer(f, f.optTexture3, "No")
            Drag(f, MouseButtons.Left, 200, 50, 200, 150)
            Dim kept As Bitmap = Picture(f)
            Answer(f, f.optTexture2, "Yes")
            Dim cleared As Bitmap = Picture(f)
            Assert.True(Thickness(kept, 300, 100) > 0)
            Assert.Equal(Color.White.ToArgb(), kept.GetPixel(300, 200).ToArgb())
            Dim canvas As Color = kept.GetPixel(200, 100)
            Assert.NotEqual(Color.White.ToArgb(), canvas.ToArgb())
            Assert.Equal(canvas, kept.GetPixel(192, 100))
            Dim paper As Color = cleared.GetPixel(300, 100)
            Assert.NotEqual(canvas, paper)
            Assert.NotEqual(Color.White.ToArgb(), paper.ToArgb())
            ' (479, 399) is the last pixel of the 480 by 400 picture, so the clear reached the far
            ' corner.
            Assert.Equal(paper, cleared.GetPixel(479, 399))
        End Using
    End Sub

    <Fact> Public Sub RepaintBringsTheStrokesBackFromTheKeptBitmap()
        Using f As frmPBrush = Open()
            Drag(f, MouseButtons.Left, 20, 100, 400, 100)
            ' Only the window is wiped, not the kept bitmap. The screen is then copied, because
            ' DrawToBitmap would read the kept bitmap and pass even if the repaint did not.
            f.picDrawing.CreateGraphics().Clear(Color.White)
            f.picDrawing.Refresh()
            Dim screen As New Bitmap(480, 400)
            Graphics.FromImage(screen).CopyFromScreen(f.picDrawing.PointToScreen(Point.Empty), Point.Empty, screen.Size)
            Assert.True(Thickness(screen, 200, 100) > 0)
        End Using
    End Sub

    <Fact> Public Sub HoverMovesDrawNothing()
        Using f As frmPBrush = Open()
            Mouse(f, "MouseMove", MouseButtons.None, 20, 100)
            Mouse(f, "MouseMove", MouseButtons.None, 400, 100)
            Drag(f, MouseButtons.Left, 20, 200, 200, 200)
            Mouse(f, "MouseMove", MouseButtons.None, 400, 200)
            Dim pic As Bitmap = Picture(f)
            Assert.Equal(0, Thickness(pic, 200, 100))
            Assert.Equal(0, Thickness(pic, 300, 200))
        End Using
    End Sub

    <Fact> Public Sub CloseTurnsTheTabletEventsOff()
        ' There is no Using block, because Close ends the form. The tablet control is still read
        ' afterwards to check that Enable went back to 0.
        Dim f As frmPBrush = Open()
        f.Close()
        Assert.Equal(0, f.TabletCtl.Enable)
    End Sub

End Class
