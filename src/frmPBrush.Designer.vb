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

End Class
