' Stand-in for the brush renderer's ActiveX library (WITPBRUSH5Lib and its AxWITPBRUSH5Lib wrappers),
' which can't be had here (no COM). A plain renderer: it draws round-capped lines, dots and fills
' with System.Drawing on the device contexts it is handed, with no brush or paper art.

Namespace WITPBRUSH5Lib

    Public Enum tINTERPOLATIONMETHOD
        INTERPOLATIONMETHOD_SPLINE
    End Enum

    Public Enum tSPRAYTYPE
        SPRAY_AIR_BRUSH
    End Enum

End Namespace

Namespace AxWITPBRUSH5Lib

    ''' <summary>
    ''' Keeps the picture in a bitmap. Its Graphics stays open, and that Graphics' HDC is the
    ''' BitmapDC that the brushes draw on.
    ''' </summary>
    Public Class AxWitRepaintBitmapCtl5

        Private Bmp As Bitmap
        Private BmpGraphics As Graphics
        Private Dc As IntPtr

        Public Sub CreateBmp(ByVal width As Integer, ByVal height As Integer)
            Bmp = New Bitmap(width, height)
            BmpGraphics = Graphics.FromImage(Bmp)
            BmpGraphics.Clear(Color.White)
            Dc = BmpGraphics.GetHdc()
        End Sub

        Public ReadOnly Property BitmapDC() As IntPtr
            Get
                Return Dc
            End Get
        End Property

        Public ReadOnly Property BitmapWidth() As Integer
            Get
                Return Bmp.Width
            End Get
        End Property

        Public ReadOnly Property BitmapHeight() As Integer
            Get
                Return Bmp.Height
            End Get
        End Property

        Public Sub Repaint(ByVal hdc As IntPtr)
            Using g As Graphics = Graphics.FromHdc(hdc)
                g.DrawImageUnscaled(Bmp, 0, 0)
            End Using
        End Sub

    End Class

    ''' <summary>
    ''' What a brush and an eraser share: positions come in multiplied by the input oversampling
    ''' ratio / 100, and the width goes from MinLineWidth to MaxLineWidth with the pressure.
    ''' </summary>
    Public MustInherit Class AxWitStrokeCtl

        Protected Ink As Color
        Protected AntiAlias As Boolean
        Protected LastPoint As PointF
        Private Ratio As Single = 100

        Public Property MaxLineWidth As Single
        Public Property MinLineWidth As Single

        Public Sub SetInputOverSamplingRatio(ByVal ratio As Integer)
            Me.Ratio = ratio
        End Sub

        ' The stand-in joins the points with straight segments, so it keeps no interpolation.
        Public Sub SetInterpolationMethod(ByVal method As WITPBRUSH5Lib.tINTERPOLATIONMETHOD)
        End Sub

        Public Sub SetInterpolationInterval(ByVal interval As Integer)
        End Sub

        Public Sub PointTo(ByVal hdc As IntPtr, ByVal bitmapDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal p As Integer, ByVal flag As Integer)
            LastPoint = ToPixels(x, y)
        End Sub

        Public Sub LineTo(ByVal hdc As IntPtr, ByVal bitmapDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal p As Integer, ByVal queued As Integer, ByVal flag As Integer)
            Dim target As PointF = ToPixels(x, y)
            Using pen As New Pen(Ink, Width(p))
                pen.StartCap = LineCap.Round
                pen.EndCap = LineCap.Round
                Draw(hdc, bitmapDC, Sub(g) g.DrawLine(pen, LastPoint, target))
            End Using
            LastPoint = target
        End Sub

        Protected Function ToPixels(ByVal x As Integer, ByVal y As Integer) As PointF
            Return New PointF(x * 100 / Ratio, y * 100 / Ratio)
        End Function

        Protected Function Width(ByVal p As Integer) As Single
            Return MinLineWidth + (MaxLineWidth - MinLineWidth) * p / AxWITTABLET4Lib.AxWitTabletCtl4.FullPressure
        End Function

        ''' <summary>Every stroke goes to the window and to the kept bitmap alike.</summary>
        Protected Sub Draw(ByVal hdc As IntPtr, ByVal bitmapDC As IntPtr, ByVal paint As Action(Of Graphics))
            For Each dc As IntPtr In New IntPtr() {hdc, bitmapDC}
                Using g As Graphics = Graphics.FromHdc(dc)
                    If AntiAlias Then g.SmoothingMode = SmoothingMode.AntiAlias
                    paint(g)
                End Using
            Next
        End Sub

    End Class

    Public Class AxWitPBrushCtl5
        Inherits AxWitStrokeCtl

        Private Shared ReadOnly Scatter As New Random()

        Public Property SprayType As WITPBRUSH5Lib.tSPRAYTYPE
        Public Property BrTransparencyBmp As Image
        Public Property BrLightShadeBmp As Image

        Public Property Color() As Color
            Get
                Return Ink
            End Get
            Set(ByVal value As Color)
                Ink = value
            End Set
        End Property

        ' The plain stand-in draws every kind of brush alike, on every paper.
        Public Sub Initialize(ByVal kind As Integer, ByVal texture As Integer, ByVal flag As Boolean)
        End Sub

        Public Sub SetAntiAlias(ByVal enable As Boolean)
            AntiAlias = enable
        End Sub

        Public Sub SprayTo(ByVal hdc As IntPtr, ByVal bitmapDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal p As Integer, ByVal flag As Integer)
            PointTo(hdc, bitmapDC, x, y, p, flag)
            SprayLineTo(hdc, bitmapDC, x, y, p, 0, flag)
        End Sub

        ''' <summary>Scatters dots within the width around each step along the segment.</summary>
        Public Sub SprayLineTo(ByVal hdc As IntPtr, ByVal bitmapDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal p As Integer, ByVal queued As Integer, ByVal flag As Integer)
            Dim target As PointF = ToPixels(x, y)
            Dim radius As Single = Width(p) / 2
            Dim steps As Integer = Math.Max(1, CInt(Math.Sqrt((target.X - LastPoint.X) ^ 2 + (target.Y - LastPoint.Y) ^ 2) / Math.Max(radius, 1)))
            Dim dots As New List(Of RectangleF)
            For i As Integer = 1 To steps
                For j As Integer = 1 To 12
                    Dim angle As Double = Scatter.NextDouble() * 2 * Math.PI, r As Double = Scatter.NextDouble() * radius
                    dots.Add(New RectangleF(LastPoint.X + (target.X - LastPoint.X) * i / steps + CSng(r * Math.Cos(angle)) - 1,
                                            LastPoint.Y + (target.Y - LastPoint.Y) * i / steps + CSng(r * Math.Sin(angle)) - 1, 2, 2))
                Next
            Next
            Using b As New SolidBrush(Ink)
                Draw(hdc, bitmapDC, Sub(g) dots.ForEach(Sub(d) g.FillEllipse(b, d)))
            End Using
            LastPoint = target
        End Sub

    End Class

    Public Class AxWitPEraserCtl5
        Inherits AxWitStrokeCtl

        ' Flat tints stand in for the art of the papers WhitePaper, DrawingPaper and Canvas.
        Private Shared ReadOnly Papers() As Color = {Color.White, Color.FromArgb(250, 245, 230), Color.FromArgb(235, 228, 210)}

        Public Sub Initialize(ByVal texture As Integer)
            Ink = Papers(texture)
        End Sub

        Public Sub FillRect(ByVal hdc As IntPtr, ByVal bitmapDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
            Using b As New SolidBrush(Ink)
                Draw(hdc, bitmapDC, Sub(g) g.FillRectangle(b, x, y, width, height))
            End Using
        End Sub

    End Class

End Namespace
