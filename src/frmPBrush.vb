''' <summary>
''' A tablet painting form where radio buttons choose a tool, pen size, colour and paper texture,
''' and stylus events draw strokes through one of several ActiveX brush controls or eraser controls.
''' Load fills index arrays so that enum values pick the matching radio button or control,
''' configures every brush and eraser, and starts tablet events on the picture box. Each stroke is
''' drawn both onto the window, through a Graphics kept for the form's life, and into a repaint
''' bitmap that the Paint handler copies back. The current tool, size, colour and texture live in
''' fields shared by the option handlers and the tablet handlers, and SetPenSize and SetColorType
''' push them into the chosen control. A stroke is a PenDown or EraserDown, then PenMove calls while
''' bDrawing is set, then a PenUp or EraserUp that sends one last move and clears the flags.
''' </summary>
Public Class frmPBrush

    Enum EraserType
        WhitePaper
        DrawingPaper
        Canvas
    End Enum

    Enum PenSize
        Thin
        Normal
        Thick
    End Enum

    Enum PenType
        OilyInkPen
        WaterInkPen
        Pencil
        Crayon
        WaterColor
        PaintBrush
        AirBrush
        Spray
        Pipe
        Eraser
    End Enum

    ''' <summary>
    ''' CurPen holds a PenType value, CurEraser an EraserType value and CurPenSize a PenSize value,
    ''' so each can index the arrays below directly.
    ''' </summary>
    Private CurPen As Short
    Private CurEraser As Short
    Private CurPenCr As Color
    Private CurPenSize As Short

    ''' <summary>
    ''' bTabletStarted lets Closed turn tablet events off only if they came on. bDrawing is true
    ''' from a down event to the matching up event and gates PenMove. bEraser is true while the
    ''' stylus eraser end is down or the Eraser tool is chosen, and it overrides the tool.
    ''' </summary>
    Private bTabletStarted As Boolean
    Private bDrawing As Boolean
    Private bEraser As Boolean

    ''' <summary>
    ''' Filled in Load so an enum value or position selects a control; each array has one slot more
    ''' than it uses, and the handler loops stop at the upper bound minus one. PBrushCtl gets no
    ''' control at PenType.Eraser, so erasing always goes through PEraserCtl.
    ''' </summary>
    Private optTool(10) As RadioButton
    Private optPenSize(3) As RadioButton
    Private optColor(6) As RadioButton
    Private optTexture(3) As RadioButton
    Private PBrushCtl(9) As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Private PEraserCtl(3) As AxWITPBRUSH5Lib.AxWitPEraserCtl5

    ' ペンごとのサイズ会說闕デ
    Private PenSizeMax(10)() As Short
    ''' <summary>
    ''' Jagged tables indexed first by PenType and then by PenSize, giving the minimum and maximum
    ''' line width for a control; Crayon at Normal, for example, gives 10 and 14.
    ''' </summary>
    Private PenSizeMin(10)() As Short

    ''' <summary>
    ''' Created in Load and disposed in Closed; each drawing call borrows its HDC and releases it
    ''' straight after.
    ''' </summary>
    Private grDrawing As System.Drawing.Graphics

    ''' <summary>
    ''' The same oversampling ratio goes to the tablet control and to every brush and eraser
    ''' control; I_INTERVAL is the spline interpolation interval they all use.
    ''' </summary>
    Const OS_RATIO As Short = 400
    Const I_INTERVAL As Short = 10

    ''' <summary>
    ''' ActiveX controls such as the tablet and brush controls need a single-threaded apartment,
    ''' hence STAThread on the entry point.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New frmPBrush)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Because of On Error Resume Next, a failing setup call is skipped and the rest of Load still
    ''' runs.
    ''' </summary>
    Private Sub frmPBrush_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        On Error Resume Next

        '会説鬢咼邑
        CurPen = PenType.OilyInkPen
        CurEraser = EraserType.WhitePaper
        CurPenCr = Color.Black
        CurPenSize = PenSize.Normal

        bTabletStarted = False
        bDrawing = False
        bEraser = False

        optTool(PenType.OilyInkPen) = optTool1
        optTool(PenType.WaterInkPen) = optTool2
        optTool(PenType.Pencil) = optTool3
        optTool(PenType.Crayon) = optTool4
        optTool(PenType.WaterColor) = optTool5
        optTool(PenType.PaintBrush) = optTool6
        optTool(PenType.AirBrush) = optTool7
        optTool(PenType.Spray) = optTool8
        optTool(PenType.Pipe) = optTool9
        optTool(PenType.Eraser) = optTool10

        optPenSize(PenSize.Thin) = optPenSize1
        optPenSize(PenSize.Normal) = optPenSize2
        optPenSize(PenSize.Thick) = optPenSize3

        optColor(0) = optColor1
        optColor(1) = optColor2
        optColor(2) = optColor3
        optColor(3) = optColor4
        optColor(4) = optColor5
        optColor(5) = optColor6

        optTexture(EraserType.WhitePaper) = optTexture1
        optTexture(EraserType.DrawingPaper) = optTexture2
        optTexture(EraserType.Canvas) = optTexture3

        PBrushCtl(PenType.OilyInkPen) = PBrushCtl1
        PBrushCtl(PenType.WaterInkPen) = PBrushCtl2
        PBrushCtl(PenType.Pencil) = PBrushCtl3
        PBrushCtl(PenType.Crayon) = PBrushCtl4
        PBrushCtl(PenType.WaterColor) = PBrushCtl5
        PBrushCtl(PenType.PaintBrush) = PBrushCtl6
        PBrushCtl(PenType.AirBrush) = PBrushCtl7
        PBrushCtl(PenType.Spray) = PBrushCtl8
        PBrushCtl(PenType.Pipe) = PBrushCtl9

        PEraserCtl(EraserType.WhitePaper) = PEraserCtl1
        PEraserCtl(EraserType.DrawingPaper) = PEraserCtl2
        PEraserCtl(EraserType.Canvas) = PEraserCtl3

        ' OilyInkPen through AirBrush are initialized with their own enum value as the brush kind;
        ' Spray and Pipe below are initialized as OilyInkPen and then given an air-brush spray
        ' type, or the pipe's transparency and light-shade bitmaps.
        For i = PenType.OilyInkPen To PenType.AirBrush
            PBrushCtl(i).Initialize(i, EraserType.WhitePaper, False)
            PBrushCtl(i).SetAntiAlias(True)
            PBrushCtl(i).SetInputOverSamplingRatio(OS_RATIO)
            PBrushCtl(i).SetInterpolationMethod(WITPBRUSH5Lib.tINTERPOLATIONMETHOD.INTERPOLATIONMETHOD_SPLINE)
            PBrushCtl(i).SetInterpolationInterval(I_INTERVAL)
        Next
        PBrushCtl(PenType.Spray).Initialize(PenType.OilyInkPen, EraserType.WhitePaper, False)
        PBrushCtl(PenType.Spray).SetAntiAlias(True)
        PBrushCtl(PenType.Spray).SetInputOverSamplingRatio(OS_RATIO)
        PBrushCtl(PenType.Spray).SetInterpolationMethod(WITPBRUSH5Lib.tINTERPOLATIONMETHOD.INTERPOLATIONMETHOD_SPLINE)
        PBrushCtl(PenType.Spray).SetInterpolationInterval(I_INTERVAL)
        PBrushCtl(PenType.Spray).SprayType = WITPBRUSH5Lib.tSPRAYTYPE.SPRAY_AIR_BRUSH
        PBrushCtl(PenType.Pipe).Initialize(PenType.OilyInkPen, EraserType.WhitePaper, False)
        PBrushCtl(PenType.Pipe).SetAntiAlias(True)
        PBrushCtl(PenType.Pipe).SetInputOverSamplingRatio(OS_RATIO)
        PBrushCtl(PenType.Pipe).SetInterpolationMethod(WITPBRUSH5Lib.tINTERPOLATIONMETHOD.INTERPOLATIONMETHOD_SPLINE)
        PBrushCtl(PenType.Pipe).SetInterpolationInterval(I_INTERVAL)
        PBrushCtl(PenType.Pipe).BrTransparencyBmp = imgPipeTr.Image
        PBrushCtl(PenType.Pipe).BrLightShadeBmp = imgPipeLS.Image

        ' Pencil and Pipe have equal minimum and maximum at each size, so their line width has no
        ' range between the two values.
        PenSizeMin(PenType.OilyInkPen) = New Short() {2, 4, 8}
        PenSizeMax(PenType.OilyInkPen) = New Short() {3, 6, 9}
        PenSizeMin(PenType.WaterInkPen) = New Short() {2, 4, 8}
        PenSizeMax(PenType.WaterInkPen) = New Short() {3, 6, 9}
        PenSizeMin(PenType.Pencil) = New Short() {2, 4, 8}
        PenSizeMax(PenType.Pencil) = New Short() {2, 4, 8}
        PenSizeMin(PenType.Crayon) = New Short() {5, 10, 20}
        PenSizeMax(PenType.Crayon) = New Short() {7, 14, 28}
        PenSizeMin(PenType.WaterColor) = New Short() {1, 2, 4}
        PenSizeMax(PenType.WaterColor) = New Short() {10, 20, 30}
        PenSizeMin(PenType.PaintBrush) = New Short() {1, 2, 4}
        PenSizeMax(PenType.PaintBrush) = New Short() {10, 20, 30}
        PenSizeMin(PenType.AirBrush) = New Short() {5, 10, 20}
        PenSizeMax(PenType.AirBrush) = New Short() {10, 20, 30}
        PenSizeMin(PenType.Spray) = New Short() {8, 16, 24}
        PenSizeMax(PenType.Spray) = New Short() {15, 30, 45}
        PenSizeMin(PenType.Pipe) = New Short() {10, 20, 30}
        PenSizeMax(PenType.Pipe) = New Short() {10, 20, 30}
        PenSizeMin(PenType.Eraser) = New Short() {7, 15, 24}
        PenSizeMax(PenType.Eraser) = New Short() {10, 20, 30}

        ' PEraserCtl's upper bound is 3, so this runs for 0 to 2, one eraser per EraserType, each
        ' initialized with its texture index.
        For i = 0 To PEraserCtl.GetUpperBound(0) - 1
            PEraserCtl(i).Initialize(i)
            PEraserCtl(i).SetInputOverSamplingRatio(OS_RATIO)
            PEraserCtl(i).SetInterpolationMethod(WITPBRUSH5Lib.tINTERPOLATIONMETHOD.INTERPOLATIONMETHOD_SPLINE)
            PEraserCtl(i).SetInterpolationInterval(I_INTERVAL)
        Next

        ' Sends the starting black colour and Normal size to the OilyInkPen control, the starting
        ' tool.
        SetColorType(CurPen, CurPenCr)
        SetPenSize(CurPen, CurPenSize)

        ' Must exist before tablet events start, since every stroke handler draws through it.
        grDrawing = picDrawing.CreateGraphics()

        ' The bitmap matches the picture box's size; stroke calls pass its DC so it keeps
        ' everything drawn for Paint to repaint.
        RepaintBitmapCtl.CreateBmp(picDrawing.Width, picDrawing.Height)

        ' Tablet events are delivered for picDrawing's window, and bTabletStarted is true only if
        ' Enable reads nonzero afterwards.
        TabletCtl.SelectTabletInterface(WITTABLET4Lib.TabletInterfaces.TABLETINTERFACE_WINDOWSTABLETSTANDARDSERVICE)
        TabletCtl.SetOverSamplingRatio(OS_RATIO)
        TabletCtl.StartEvents(picDrawing.Handle.ToInt32)
        bTabletStarted = (TabletCtl.Enable <> 0)

    End Sub

    Private Sub frmPBrush_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        On Error Resume Next

        grDrawing.Dispose()

        If bTabletStarted Then
            TabletCtl.EnableEvents(0)
            bTabletStarted = (TabletCtl.Enable <> 0)
        End If

    End Sub

    ''' <summary>
    ''' PenSize must be 0 to 2. For the eraser, only the current texture's eraser gets the sizes, so
    ''' EraserDown, and PenDown for the Eraser tool, set them again on every stroke.
    ''' </summary>
    Private Sub SetPenSize(ByRef PType As Short, ByRef PenSize As Short)

        ' PType and PenSize index the tables directly, so a value outside 0 to 2 raises an error
        ' that Resume Next skips, leaving the widths unchanged.
        On Error Resume Next

        If PType = PenType.Eraser Then

            PEraserCtl(CurEraser).MaxLineWidth = PenSizeMax(PenType.Eraser)(PenSize)
            PEraserCtl(CurEraser).MinLineWidth = PenSizeMin(PenType.Eraser)(PenSize)
            Return

        End If

        ' Any other tool sets its own brush control; WaterColor at Thick, for example, gets
        ' maximum 30 and minimum 4.
        PBrushCtl(PType).MaxLineWidth = PenSizeMax(PType)(PenSize)
        PBrushCtl(PType).MinLineWidth = PenSizeMin(PType)(PenSize)

    End Sub

    ''' <summary>
    ''' Colour goes only to the control of the tool passed in, so a tool change must call this
    ''' again; the Eraser has no brush control and ignores colour.
    ''' </summary>
    Private Sub SetColorType(ByRef PType As Short, ByRef color As System.Drawing.Color)

        On Error Resume Next

        If PType = PenType.Eraser Then
            Return
        End If

        PBrushCtl(PType).Color = color

    End Sub

    Private Sub picDrawing_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picDrawing.Paint
        Dim hdc As IntPtr

        On Error Resume Next

        ' The picture comes from the kept bitmap, because strokes go to both the window and that
        ' bitmap. It is drawn through the Paint event's own Graphics, which the picture box copies
        ' onto the window afterwards, and that HDC is released before the event ends.
        hdc = eventArgs.Graphics.GetHdc()
        RepaintBitmapCtl.Repaint(hdc)
        eventArgs.Graphics.ReleaseHdc(hdc)

    End Sub

    ''' <summary>
    ''' The IsNothing check skips events raised before Load has filled optTool. The loop finds the
    ''' sender's position, which stays 0 (OilyInkPen) if no match is found. Since each brush control
    ''' keeps its own colour and widths, the current ones are sent to the new tool.
    ''' </summary>
    Private Sub optTool_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTool1.CheckedChanged, optTool7.CheckedChanged, optTool6.CheckedChanged, optTool5.CheckedChanged, optTool4.CheckedChanged, optTool3.CheckedChanged, optTool2.CheckedChanged, optTool10.CheckedChanged, optTool9.CheckedChanged, optTool8.CheckedChanged

        Dim i As Short, index As Short

        On Error Resume Next

        If IsNothing(optTool(0)) Then Exit Sub

        If sender.Checked Then

            For i = 0 To optTool.GetUpperBound(0) - 1
                If optTool(i).Equals(sender) Then
                    index = i
                    Exit For
                End If
            Next
            CurPen = index
            bEraser = (index = PenType.Eraser)
            SetColorType(index, CurPenCr)
            SetPenSize(index, CurPenSize)

        End If

    End Sub

    ''' <summary>
    ''' The size choice applies to the current tool at once; other tools receive it when they are
    ''' next selected.
    ''' </summary>
    Private Sub optPenSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPenSize1.CheckedChanged, optPenSize2.CheckedChanged, optPenSize3.CheckedChanged

        Dim i As Short, index As Short

        On Error Resume Next

        If IsNothing(optPenSize(0)) Then Exit Sub

        If sender.Checked Then

            For i = 0 To optPenSize.GetUpperBound(0) - 1
                If optPenSize(i).Equals(sender) Then
                    index = i
                    Exit For
                End If
            Next
            ' Positions 0 to 2 map to the same PenSize values; any other position leaves
            ' CurPenSize unchanged.
            Select Case index
                Case PenSize.Thin
                    CurPenSize = PenSize.Thin
                Case PenSize.Normal
                    CurPenSize = PenSize.Normal
                Case PenSize.Thick
                    CurPenSize = PenSize.Thick
            End Select
            SetPenSize(CurPen, CurPenSize)

        End If

    End Sub

    ''' <summary>
    ''' Positions 0 to 5 map to black, blue, lime, yellow, red and white; only the current tool's
    ''' control receives the colour.
    ''' </summary>
    Private Sub optColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optColor1.CheckedChanged, optColor6.CheckedChanged, optColor5.CheckedChanged, optColor4.CheckedChanged, optColor3.CheckedChanged, optColor2.CheckedChanged

        Dim i As Short, index As Short

        On Error Resume Next

        If IsNothing(optColor(0)) Then Exit Sub

        If sender.Checked Then

            For i = 0 To optColor.GetUpperBound(0) - 1
                If optColor(i).Equals(sender) Then
                    index = i
                    Exit For
                End If
            Next

            Select Case index
                Case 0
                    CurPenCr = Color.Black
                Case 1
                    CurPenCr = Color.Blue
                Case 2
                    CurPenCr = Color.Lime
                Case 3
                    CurPenCr = Color.Yellow
                Case 4
                    CurPenCr = Color.Red
                Case 5
                    CurPenCr = Color.White
            End Select

            SetColorType(CurPen, CurPenCr)

        End If

    End Sub

    Private Sub optTexture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTexture1.CheckedChanged, optTexture2.CheckedChanged, optTexture3.CheckedChanged

        Dim i As Short, index As Short
        Dim hdc As IntPtr

        On Error Resume Next

        If IsNothing(optTexture(0)) Then Exit Sub

        If sender.Checked Then

            For i = 0 To optTexture.GetUpperBound(0) - 1
                If optTexture(i).Equals(sender) Then
                    index = i
                    Exit For
                End If
            Next

            ' Every brush control is initialized again with the new texture index and True as the
            ' third argument; Spray's spray type and Pipe's bitmaps are set again after their new
            ' Initialize, as in Load.
            CurEraser = index
            For i = PenType.OilyInkPen To PenType.AirBrush
                PBrushCtl(i).Initialize(i, index, True)
            Next
            PBrushCtl(PenType.Spray).Initialize(PenType.OilyInkPen, index, True)
            PBrushCtl(PenType.Spray).SprayType = WITPBRUSH5Lib.tSPRAYTYPE.SPRAY_AIR_BRUSH
            PBrushCtl(PenType.Pipe).Initialize(PenType.OilyInkPen, index, True)
            PBrushCtl(PenType.Pipe).BrTransparencyBmp = imgPipeTr.Image
            PBrushCtl(PenType.Pipe).BrLightShadeBmp = imgPipeLS.Image
            ' Tablet events are off while the modal question is open, so no stroke reaches the
            ' canvas; -1 turns them on again afterwards.
            TabletCtl.EnableEvents(0)
            On Error Resume Next
            ' On Yes, FillRect covers the window and the bitmap from 0,0 to the bitmap's width and
            ' height with the new texture's eraser.
            If MsgBox("消去しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                hdc = grDrawing.GetHdc()
                PEraserCtl(CurEraser).FillRect(hdc, RepaintBitmapCtl.BitmapDC, 0, 0, RepaintBitmapCtl.BitmapWidth, RepaintBitmapCtl.BitmapHeight)
                grDrawing.ReleaseHdc(hdc)
            End If
            TabletCtl.EnableEvents(-1)

        End If

    End Sub

    ''' <summary>
    ''' The sizes go to the eraser of the current texture before the first point, then a
    ''' pressure-weighted dot is drawn on both the window and the bitmap.
    ''' </summary>
    Private Sub TabletCtl_EraserDown(ByVal eventSender As System.Object, ByVal eventArgs As AxWITTABLET4Lib._IWitTabletCtlEvents_EraserDownEvent) Handles TabletCtl.EraserDown

        Dim hdc As IntPtr

        On Error Resume Next

        SetPenSize(PenType.Eraser, CurPenSize)

        hdc = grDrawing.GetHdc()
        PEraserCtl(CurEraser).PointTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, 0)
        grDrawing.ReleaseHdc(hdc)
        bDrawing = True

        bEraser = True

    End Sub

    ''' <summary>
    ''' A move is made up with bfSw set to Int32.MinValue so PenMove takes its eraser branch for the
    ''' last segment; it runs before bDrawing is cleared because PenMove does nothing while bDrawing
    ''' is False.
    ''' </summary>
    Private Sub TabletCtl_EraserUp(ByVal eventSender As System.Object, ByVal eventArgs As AxWITTABLET4Lib._IWitTabletCtlEvents_EraserUpEvent) Handles TabletCtl.EraserUp
        On Error Resume Next

        TabletCtl_PenMove(TabletCtl, New AxWITTABLET4Lib._IWitTabletCtlEvents_PenMoveEvent(eventArgs.x, eventArgs.y, Int32.MinValue, eventArgs.p, eventArgs.nWheel, eventArgs.nAzimth, eventArgs.nAltitude, eventArgs.nTwist))
        bDrawing = False

        bEraser = False

    End Sub

    ''' <summary>
    ''' The eraser wins when either the stylus eraser end set bEraser or the Eraser tool is chosen;
    ''' Spray starts with SprayTo and every other tool with PointTo, each drawing on both the window
    ''' and the bitmap.
    ''' </summary>
    Private Sub TabletCtl_PenDown(ByVal eventSender As System.Object, ByVal eventArgs As AxWITTABLET4Lib._IWitTabletCtlEvents_PenDownEvent) Handles TabletCtl.PenDown
        Dim hdc As IntPtr

        On Error Resume Next

        hdc = grDrawing.GetHdc()
        If (bEraser = True) Or (CurPen = PenType.Eraser) Then
            SetPenSize(PenType.Eraser, CurPenSize)
            PEraserCtl(CurEraser).PointTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, 0)
        Else
            If CurPen = PenType.Spray Then
                PBrushCtl(CurPen).SprayTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, 0)
            Else
                PBrushCtl(CurPen).PointTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, 0)
            End If
        End If
        grDrawing.ReleaseHdc(hdc)
        bDrawing = True

    End Sub

    Private Sub TabletCtl_PenMove(ByVal eventSender As System.Object, ByVal eventArgs As AxWITTABLET4Lib._IWitTabletCtlEvents_PenMoveEvent) Handles TabletCtl.PenMove

        Dim hdc As IntPtr

        On Error Resume Next

        ' Moves while hovering, before any down event, draw nothing.
        If bDrawing = False Then
            Exit Sub
        End If

        hdc = grDrawing.GetHdc()
        ' bfSw is tested bit by bit: a set high bit, which Int32.MinValue stands for, always
        ' erases whatever the tool; otherwise bit 1 draws with the eraser or the current tool;
        ' with neither bit set nothing is drawn. A nonzero And result counts as True.
        If (eventArgs.bfSw And Int32.MinValue) Then
            PEraserCtl(CurEraser).LineTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, TabletCtl.QueuePackets, 0)
        ElseIf (eventArgs.bfSw And 1) Then
            If bEraser = True Or CurPen = PenType.Eraser Then
                PEraserCtl(CurEraser).LineTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, TabletCtl.QueuePackets, 0)
            Else
                If CurPen = PenType.Spray Then
                    ' Spray continues with SprayLineTo, and every line call also passes the
                    ' tablet's QueuePackets.
                    PBrushCtl(CurPen).SprayLineTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, TabletCtl.QueuePackets, 0)
                Else
                    PBrushCtl(CurPen).LineTo(hdc, RepaintBitmapCtl.BitmapDC, eventArgs.x, eventArgs.y, eventArgs.p, TabletCtl.QueuePackets, 0)
                End If
            End If
        End If
        grDrawing.ReleaseHdc(hdc)

    End Sub

    ''' <summary>
    ''' The made-up move carries bfSw = 1, so PenMove draws the final segment with the current tool
    ''' before bDrawing and bEraser are cleared.
    ''' </summary>
    Private Sub TabletCtl_PenUp(ByVal eventSender As System.Object, ByVal eventArgs As AxWITTABLET4Lib._IWitTabletCtlEvents_PenUpEvent) Handles TabletCtl.PenUp

        On Error Resume Next

        TabletCtl_PenMove(TabletCtl, New AxWITTABLET4Lib._IWitTabletCtlEvents_PenMoveEvent(eventArgs.x, eventArgs.y, 1, eventArgs.p, eventArgs.nWheel, eventArgs.nAzimth, eventArgs.nAltitude, eventArgs.nTwist))
        bDrawing = False

        bEraser = False

    End Sub

End Class
