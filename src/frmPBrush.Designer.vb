Partial Class frmPBrush
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents PBrushCtl9 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Public WithEvents imgPipeTr As System.Windows.Forms.PictureBox
    Public WithEvents imgPipeLS As System.Windows.Forms.PictureBox
    Friend WithEvents PBrushCtl1 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Friend WithEvents PBrushCtl2 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Friend WithEvents PBrushCtl3 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Friend WithEvents PBrushCtl4 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Friend WithEvents PBrushCtl5 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Friend WithEvents PBrushCtl6 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Public WithEvents picDrawing As System.Windows.Forms.PictureBox
    Friend WithEvents PBrushCtl7 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Friend WithEvents PBrushCtl8 As AxWITPBRUSH5Lib.AxWitPBrushCtl5
    Friend WithEvents RepaintBitmapCtl As AxWITPBRUSH5Lib.AxWitRepaintBitmapCtl5
    Public WithEvents optTool1 As System.Windows.Forms.RadioButton
    Friend WithEvents PEraserCtl3 As AxWITPBRUSH5Lib.AxWitPEraserCtl5
    Friend WithEvents TabletCtl As AxWITTABLET4Lib.AxWitTabletCtl4
    Friend WithEvents PEraserCtl1 As AxWITPBRUSH5Lib.AxWitPEraserCtl5
    Public WithEvents optTool2 As System.Windows.Forms.RadioButton
    Friend WithEvents PEraserCtl2 As AxWITPBRUSH5Lib.AxWitPEraserCtl5
    Public WithEvents fraTexture As System.Windows.Forms.GroupBox
    Public WithEvents optTool3 As System.Windows.Forms.RadioButton
    Public WithEvents optTexture1 As System.Windows.Forms.RadioButton
    Public WithEvents optTexture2 As System.Windows.Forms.RadioButton
    Public WithEvents optTexture3 As System.Windows.Forms.RadioButton
    Public WithEvents optTool4 As System.Windows.Forms.RadioButton
    Public WithEvents fraColor As System.Windows.Forms.GroupBox
    Public WithEvents optColor6 As System.Windows.Forms.RadioButton
    Public WithEvents optColor5 As System.Windows.Forms.RadioButton
    Public WithEvents optTool5 As System.Windows.Forms.RadioButton
    Public WithEvents optColor4 As System.Windows.Forms.RadioButton
    Public WithEvents optColor3 As System.Windows.Forms.RadioButton
    Public WithEvents optColor2 As System.Windows.Forms.RadioButton
    Public WithEvents optTool6 As System.Windows.Forms.RadioButton
    Public WithEvents optColor1 As System.Windows.Forms.RadioButton
    Public WithEvents fraPenSize As System.Windows.Forms.GroupBox
    Public WithEvents optPenSize3 As System.Windows.Forms.RadioButton
    Public WithEvents optTool7 As System.Windows.Forms.RadioButton
    Public WithEvents optPenSize2 As System.Windows.Forms.RadioButton
    Public WithEvents optPenSize1 As System.Windows.Forms.RadioButton
    Public WithEvents fraTool As System.Windows.Forms.GroupBox
    Public WithEvents optTool8 As System.Windows.Forms.RadioButton
    Public WithEvents optTool10 As System.Windows.Forms.RadioButton
    Public WithEvents optTool9 As System.Windows.Forms.RadioButton

    'Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PBrushCtl1 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl2 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl3 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl4 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl5 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl6 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl7 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl8 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PBrushCtl9 = New AxWITPBRUSH5Lib.AxWitPBrushCtl5
        Me.PEraserCtl1 = New AxWITPBRUSH5Lib.AxWitPEraserCtl5
        Me.PEraserCtl2 = New AxWITPBRUSH5Lib.AxWitPEraserCtl5
        Me.PEraserCtl3 = New AxWITPBRUSH5Lib.AxWitPEraserCtl5
        Me.RepaintBitmapCtl = New AxWITPBRUSH5Lib.AxWitRepaintBitmapCtl5
        Me.TabletCtl = New AxWITTABLET4Lib.AxWitTabletCtl4
        Me.picDrawing = New System.Windows.Forms.PictureBox
        Me.imgPipeTr = New System.Windows.Forms.PictureBox
        Me.imgPipeLS = New System.Windows.Forms.PictureBox
        Me.fraTool = New System.Windows.Forms.GroupBox
        Me.optTool1 = New System.Windows.Forms.RadioButton
        Me.optTool2 = New System.Windows.Forms.RadioButton
        Me.optTool3 = New System.Windows.Forms.RadioButton
        Me.optTool4 = New System.Windows.Forms.RadioButton
        Me.optTool5 = New System.Windows.Forms.RadioButton
        Me.optTool6 = New System.Windows.Forms.RadioButton
        Me.optTool7 = New System.Windows.Forms.RadioButton
        Me.optTool8 = New System.Windows.Forms.RadioButton
        Me.optTool9 = New System.Windows.Forms.RadioButton
        Me.optTool10 = New System.Windows.Forms.RadioButton
        Me.fraPenSize = New System.Windows.Forms.GroupBox
        Me.optPenSize1 = New System.Windows.Forms.RadioButton
        Me.optPenSize2 = New System.Windows.Forms.RadioButton
        Me.optPenSize3 = New System.Windows.Forms.RadioButton
        Me.fraColor = New System.Windows.Forms.GroupBox
        Me.optColor1 = New System.Windows.Forms.RadioButton
        Me.optColor2 = New System.Windows.Forms.RadioButton
        Me.optColor3 = New System.Windows.Forms.RadioButton
        Me.optColor4 = New System.Windows.Forms.RadioButton
        Me.optColor5 = New System.Windows.Forms.RadioButton
        Me.optColor6 = New System.Windows.Forms.RadioButton
        Me.fraTexture = New System.Windows.Forms.GroupBox
        Me.optTexture1 = New System.Windows.Forms.RadioButton
        Me.optTexture2 = New System.Windows.Forms.RadioButton
        Me.optTexture3 = New System.Windows.Forms.RadioButton
        Me.fraTool.SuspendLayout()
        Me.fraPenSize.SuspendLayout()
        Me.fraColor.SuspendLayout()
        Me.fraTexture.SuspendLayout()
        Me.SuspendLayout()
        '
        'picDrawing
        '
        Me.picDrawing.BackColor = System.Drawing.Color.White
        Me.picDrawing.Location = New System.Drawing.Point(8, 8)
        Me.picDrawing.Name = "picDrawing"
        Me.picDrawing.Size = New System.Drawing.Size(480, 400)
        Me.picDrawing.TabIndex = 0
        '
        'imgPipeTr
        '
        '(パイプの画像はありません。白紙で代えています。)
        Me.imgPipeTr.Image = New System.Drawing.Bitmap(32, 32)
        Me.imgPipeTr.Name = "imgPipeTr"
        Me.imgPipeTr.Visible = False
        '
        'imgPipeLS
        '
        Me.imgPipeLS.Image = New System.Drawing.Bitmap(32, 32)
        Me.imgPipeLS.Name = "imgPipeLS"
        Me.imgPipeLS.Visible = False
        '
        'fraTool
        '
        Me.fraTool.Controls.Add(Me.optTool1)
        Me.fraTool.Controls.Add(Me.optTool2)
        Me.fraTool.Controls.Add(Me.optTool3)
        Me.fraTool.Controls.Add(Me.optTool4)
        Me.fraTool.Controls.Add(Me.optTool5)
        Me.fraTool.Controls.Add(Me.optTool6)
        Me.fraTool.Controls.Add(Me.optTool7)
        Me.fraTool.Controls.Add(Me.optTool8)
        Me.fraTool.Controls.Add(Me.optTool9)
        Me.fraTool.Controls.Add(Me.optTool10)
        Me.fraTool.Location = New System.Drawing.Point(496, 8)
        Me.fraTool.Name = "fraTool"
        Me.fraTool.Size = New System.Drawing.Size(120, 264)
        Me.fraTool.TabIndex = 1
        Me.fraTool.TabStop = False
        Me.fraTool.Text = "ツール"
        '
        'optTool1
        '
        Me.optTool1.Checked = True
        Me.optTool1.Location = New System.Drawing.Point(8, 20)
        Me.optTool1.Name = "optTool1"
        Me.optTool1.Size = New System.Drawing.Size(104, 20)
        Me.optTool1.TabIndex = 0
        Me.optTool1.Text = "油性ペン"
        '
        'optTool2
        '
        Me.optTool2.Location = New System.Drawing.Point(8, 44)
        Me.optTool2.Name = "optTool2"
        Me.optTool2.Size = New System.Drawing.Size(104, 20)
        Me.optTool2.TabIndex = 1
        Me.optTool2.Text = "水性ペン"
        '
        'optTool3
        '
        Me.optTool3.Location = New System.Drawing.Point(8, 68)
        Me.optTool3.Name = "optTool3"
        Me.optTool3.Size = New System.Drawing.Size(104, 20)
        Me.optTool3.TabIndex = 2
        Me.optTool3.Text = "鉛筆"
        '
        'optTool4
        '
        Me.optTool4.Location = New System.Drawing.Point(8, 92)
        Me.optTool4.Name = "optTool4"
        Me.optTool4.Size = New System.Drawing.Size(104, 20)
        Me.optTool4.TabIndex = 3
        Me.optTool4.Text = "クレヨン"
        '
        'optTool5
        '
        Me.optTool5.Location = New System.Drawing.Point(8, 116)
        Me.optTool5.Name = "optTool5"
        Me.optTool5.Size = New System.Drawing.Size(104, 20)
        Me.optTool5.TabIndex = 4
        Me.optTool5.Text = "水彩"
        '
        'optTool6
        '
        Me.optTool6.Location = New System.Drawing.Point(8, 140)
        Me.optTool6.Name = "optTool6"
        Me.optTool6.Size = New System.Drawing.Size(104, 20)
        Me.optTool6.TabIndex = 5
        Me.optTool6.Text = "絵筆"
        '
        'optTool7
        '
        Me.optTool7.Location = New System.Drawing.Point(8, 164)
        Me.optTool7.Name = "optTool7"
        Me.optTool7.Size = New System.Drawing.Size(104, 20)
        Me.optTool7.TabIndex = 6
        Me.optTool7.Text = "エアブラシ"
        '
        'optTool8
        '
        Me.optTool8.Location = New System.Drawing.Point(8, 188)
        Me.optTool8.Name = "optTool8"
        Me.optTool8.Size = New System.Drawing.Size(104, 20)
        Me.optTool8.TabIndex = 7
        Me.optTool8.Text = "スプレー"
        '
        'optTool9
        '
        Me.optTool9.Location = New System.Drawing.Point(8, 212)
        Me.optTool9.Name = "optTool9"
        Me.optTool9.Size = New System.Drawing.Size(104, 20)
        Me.optTool9.TabIndex = 8
        Me.optTool9.Text = "パイプ"
        '
        'optTool10
        '
        Me.optTool10.Location = New System.Drawing.Point(8, 236)
        Me.optTool10.Name = "optTool10"
        Me.optTool10.Size = New System.Drawing.Size(104, 20)
        Me.optTool10.TabIndex = 9
        Me.optTool10.Text = "消しゴム"
        '
        'fraPenSize
        '
        Me.fraPenSize.Controls.Add(Me.optPenSize1)
        Me.fraPenSize.Controls.Add(Me.optPenSize2)
        Me.fraPenSize.Controls.Add(Me.optPenSize3)
        Me.fraPenSize.Location = New System.Drawing.Point(496, 280)
        Me.fraPenSize.Name = "fraPenSize"
        Me.fraPenSize.Size = New System.Drawing.Size(120, 96)
        Me.fraPenSize.TabIndex = 2
        Me.fraPenSize.TabStop = False
        Me.fraPenSize.Text = "ペンの太さ"
        '
        'optPenSize1
        '
        Me.optPenSize1.Location = New System.Drawing.Point(8, 20)
        Me.optPenSize1.Name = "optPenSize1"
        Me.optPenSize1.Size = New System.Drawing.Size(104, 20)
        Me.optPenSize1.TabIndex = 0
        Me.optPenSize1.Text = "細い"
        '
        'optPenSize2
        '
        Me.optPenSize2.Checked = True
        Me.optPenSize2.Location = New System.Drawing.Point(8, 44)
        Me.optPenSize2.Name = "optPenSize2"
        Me.optPenSize2.Size = New System.Drawing.Size(104, 20)
        Me.optPenSize2.TabIndex = 1
        Me.optPenSize2.Text = "普通"
        '
        'optPenSize3
        '
        Me.optPenSize3.Location = New System.Drawing.Point(8, 68)
        Me.optPenSize3.Name = "optPenSize3"
        Me.optPenSize3.Size = New System.Drawing.Size(104, 20)
        Me.optPenSize3.TabIndex = 2
        Me.optPenSize3.Text = "太い"
        '
        'fraColor
        '
        Me.fraColor.Controls.Add(Me.optColor1)
        Me.fraColor.Controls.Add(Me.optColor2)
        Me.fraColor.Controls.Add(Me.optColor3)
        Me.fraColor.Controls.Add(Me.optColor4)
        Me.fraColor.Controls.Add(Me.optColor5)
        Me.fraColor.Controls.Add(Me.optColor6)
        Me.fraColor.Location = New System.Drawing.Point(624, 8)
        Me.fraColor.Name = "fraColor"
        Me.fraColor.Size = New System.Drawing.Size(120, 168)
        Me.fraColor.TabIndex = 3
        Me.fraColor.TabStop = False
        Me.fraColor.Text = "色"
        '
        'optColor1
        '
        Me.optColor1.Checked = True
        Me.optColor1.Location = New System.Drawing.Point(8, 20)
        Me.optColor1.Name = "optColor1"
        Me.optColor1.Size = New System.Drawing.Size(104, 20)
        Me.optColor1.TabIndex = 0
        Me.optColor1.Text = "黒"
        '
        'optColor2
        '
        Me.optColor2.Location = New System.Drawing.Point(8, 44)
        Me.optColor2.Name = "optColor2"
        Me.optColor2.Size = New System.Drawing.Size(104, 20)
        Me.optColor2.TabIndex = 1
        Me.optColor2.Text = "青"
        '
        'optColor3
        '
        Me.optColor3.Location = New System.Drawing.Point(8, 68)
        Me.optColor3.Name = "optColor3"
        Me.optColor3.Size = New System.Drawing.Size(104, 20)
        Me.optColor3.TabIndex = 2
        Me.optColor3.Text = "黄緑"
        '
        'optColor4
        '
        Me.optColor4.Location = New System.Drawing.Point(8, 92)
        Me.optColor4.Name = "optColor4"
        Me.optColor4.Size = New System.Drawing.Size(104, 20)
        Me.optColor4.TabIndex = 3
        Me.optColor4.Text = "黄"
        '
        'optColor5
        '
        Me.optColor5.Location = New System.Drawing.Point(8, 116)
        Me.optColor5.Name = "optColor5"
        Me.optColor5.Size = New System.Drawing.Size(104, 20)
        Me.optColor5.TabIndex = 4
        Me.optColor5.Text = "赤"
        '
        'optColor6
        '
        Me.optColor6.Location = New System.Drawing.Point(8, 140)
        Me.optColor6.Name = "optColor6"
        Me.optColor6.Size = New System.Drawing.Size(104, 20)
        Me.optColor6.TabIndex = 5
        Me.optColor6.Text = "白"
        '
        'fraTexture
        '
        Me.fraTexture.Controls.Add(Me.optTexture1)
        Me.fraTexture.Controls.Add(Me.optTexture2)
        Me.fraTexture.Controls.Add(Me.optTexture3)
        Me.fraTexture.Location = New System.Drawing.Point(624, 184)
        Me.fraTexture.Name = "fraTexture"
        Me.fraTexture.Size = New System.Drawing.Size(120, 96)
        Me.fraTexture.TabIndex = 4
        Me.fraTexture.TabStop = False
        Me.fraTexture.Text = "紙"
        '
        'optTexture1
        '
        Me.optTexture1.Checked = True
        Me.optTexture1.Location = New System.Drawing.Point(8, 20)
        Me.optTexture1.Name = "optTexture1"
        Me.optTexture1.Size = New System.Drawing.Size(104, 20)
        Me.optTexture1.TabIndex = 0
        Me.optTexture1.Text = "白い紙"
        '
        'optTexture2
        '
        Me.optTexture2.Location = New System.Drawing.Point(8, 44)
        Me.optTexture2.Name = "optTexture2"
        Me.optTexture2.Size = New System.Drawing.Size(104, 20)
        Me.optTexture2.TabIndex = 1
        Me.optTexture2.Text = "画用紙"
        '
        'optTexture3
        '
        Me.optTexture3.Location = New System.Drawing.Point(8, 68)
        Me.optTexture3.Name = "optTexture3"
        Me.optTexture3.Size = New System.Drawing.Size(104, 20)
        Me.optTexture3.TabIndex = 2
        Me.optTexture3.Text = "キャンバス"
        '
        'frmPBrush
        '
        Me.ClientSize = New System.Drawing.Size(752, 416)
        Me.Controls.Add(Me.picDrawing)
        Me.Controls.Add(Me.imgPipeTr)
        Me.Controls.Add(Me.imgPipeLS)
        Me.Controls.Add(Me.fraTool)
        Me.Controls.Add(Me.fraPenSize)
        Me.Controls.Add(Me.fraColor)
        Me.Controls.Add(Me.fraTexture)
        Me.Name = "frmPBrush"
        Me.Text = "お絵かき"
        Me.fraTool.ResumeLayout(False)
        Me.fraPenSize.ResumeLayout(False)
        Me.fraColor.ResumeLayout(False)
        Me.fraTexture.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
