' Stand-in for the tablet driver's ActiveX library (WITTABLET4Lib and its AxWITTABLET4Lib wrapper),
' which can't be had here (no COM, no tablet): the mouse over the window that StartEvents is given
' is the pen. The left button is the tip and the right button the eraser end.

Namespace WITTABLET4Lib

    Public Enum TabletInterfaces
        TABLETINTERFACE_WINDOWSTABLETSTANDARDSERVICE
    End Enum

End Namespace

Namespace AxWITTABLET4Lib

    ''' <summary>The fields of one pen packet, as the events hand them on.</summary>
    Public Class PenPacket
        Public x, y, bfSw, p, nWheel, nAzimth, nAltitude, nTwist As Integer
    End Class

    Public Class _IWitTabletCtlEvents_PenDownEvent
        Inherits PenPacket
    End Class

    Public Class _IWitTabletCtlEvents_PenUpEvent
        Inherits PenPacket
    End Class

    Public Class _IWitTabletCtlEvents_EraserDownEvent
        Inherits PenPacket
    End Class

    Public Class _IWitTabletCtlEvents_EraserUpEvent
        Inherits PenPacket
    End Class

    Public Class _IWitTabletCtlEvents_PenMoveEvent
        Inherits PenPacket

        Public Sub New()
        End Sub

        Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal bfSw As Integer, ByVal p As Integer, ByVal nWheel As Integer, ByVal nAzimth As Integer, ByVal nAltitude As Integer, ByVal nTwist As Integer)
            Me.x = x
            Me.y = y
            Me.bfSw = bfSw
            Me.p = p
            Me.nWheel = nWheel
            Me.nAzimth = nAzimth
            Me.nAltitude = nAltitude
            Me.nTwist = nTwist
        End Sub
    End Class

    Public Class AxWitTabletCtl4

        ' A mouse has no pressure: a held button gives the full pressure.
        Friend Const FullPressure As Integer = 1023

        Private Ratio As Integer = 100
        Private EnableValue As Integer

        Public Event PenDown(ByVal sender As Object, ByVal e As _IWitTabletCtlEvents_PenDownEvent)
        Public Event PenMove(ByVal sender As Object, ByVal e As _IWitTabletCtlEvents_PenMoveEvent)
        Public Event PenUp(ByVal sender As Object, ByVal e As _IWitTabletCtlEvents_PenUpEvent)
        Public Event EraserDown(ByVal sender As Object, ByVal e As _IWitTabletCtlEvents_EraserDownEvent)
        Public Event EraserUp(ByVal sender As Object, ByVal e As _IWitTabletCtlEvents_EraserUpEvent)

        ''' <summary>Non-zero while events go out.</summary>
        Public ReadOnly Property Enable() As Integer
            Get
                Return EnableValue
            End Get
        End Property

        ' A mouse queues no packets.
        Public ReadOnly Property QueuePackets() As Integer
            Get
                Return 0
            End Get
        End Property

        ' The mouse is the only interface.
        Public Sub SelectTabletInterface(ByVal tabletInterface As WITTABLET4Lib.TabletInterfaces)
        End Sub

        Public Sub SetOverSamplingRatio(ByVal ratio As Integer)
            Me.Ratio = ratio
        End Sub

        Public Sub StartEvents(ByVal hwnd As Integer)
            Dim area As Control = Control.FromHandle(New IntPtr(hwnd))
            AddHandler area.MouseDown, AddressOf Area_MouseDown
            AddHandler area.MouseMove, AddressOf Area_MouseMove
            AddHandler area.MouseUp, AddressOf Area_MouseUp
            EnableValue = -1
        End Sub

        Public Sub EnableEvents(ByVal enable As Integer)
            EnableValue = enable
        End Sub

        ''' <summary>Positions are multiplied by the oversampling ratio / 100; bit 1 of bfSw is a held button.</summary>
        Private Function Fill(Of T As PenPacket)(ByVal packet As T, ByVal e As MouseEventArgs) As T
            packet.x = e.X * Ratio \ 100
            packet.y = e.Y * Ratio \ 100
            packet.bfSw = If(e.Button = MouseButtons.None, 0, 1)
            packet.p = packet.bfSw * FullPressure
            Return packet
        End Function

        Private Sub Area_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If EnableValue = 0 Then Return
            If e.Button = MouseButtons.Left Then RaiseEvent PenDown(Me, Fill(New _IWitTabletCtlEvents_PenDownEvent, e))
            If e.Button = MouseButtons.Right Then RaiseEvent EraserDown(Me, Fill(New _IWitTabletCtlEvents_EraserDownEvent, e))
        End Sub

        Private Sub Area_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            If EnableValue <> 0 Then RaiseEvent PenMove(Me, Fill(New _IWitTabletCtlEvents_PenMoveEvent, e))
        End Sub

        Private Sub Area_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            If EnableValue = 0 Then Return
            If e.Button = MouseButtons.Left Then RaiseEvent PenUp(Me, Fill(New _IWitTabletCtlEvents_PenUpEvent, e))
            If e.Button = MouseButtons.Right Then RaiseEvent EraserUp(Me, Fill(New _IWitTabletCtlEvents_EraserUpEvent, e))
        End Sub

    End Class

End Namespace
