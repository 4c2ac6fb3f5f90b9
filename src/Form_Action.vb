' Four stock WinForms controls are subclassed with identical setup: each constructor turns on
' double-buffered painting done wholly in WM_PAINT and enables notify messages, and each override
' passes every notification except WM_ERASEBKGND on to the base handler.
Imports System.Windows.Forms.Design
Imports System.Drawing.Design

Public Class DratefenTrackBar
    Inherits TrackBar

    Public Sub New()
        ' Drawing goes to an off-screen buffer, and the background is painted within WM_PAINT
        ' rather than in a separate erase step.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        ' Without this style the OnNotifyMessage override below is not called.
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub

    Protected Overrides Sub OnNotifyMessage(ByVal m As System.Windows.Forms.Message)

        'Filter out the WM_ERASEBKGND message
        If m.Msg <> &H14 Then
            ' Every message other than 0x14 keeps the base behaviour.
            MyBase.OnNotifyMessage(m)
        End If

    End Sub

End Class

Public Class DratefenGroupBox
    Inherits GroupBox
    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        ' Same setup as the track bar; only the base class differs.
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub

    Protected Overrides Sub OnNotifyMessage(ByVal m As System.Windows.Forms.Message)

        'Filter out the WM_ERASEBKGND message
        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If

    End Sub
End Class

Public Class DratefenTabPage
    Inherits TabPage
    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub

    Protected Overrides Sub OnNotifyMessage(ByVal m As System.Windows.Forms.Message)

        'Filter out the WM_ERASEBKGND message
        If m.Msg <> &H14 Then
            MyBase.OnNotifyMessage(m)
        End If

    End Sub

End Class

Public Class DratefenTabControl
    Inherits TabControl
    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)
    End Sub

    Protected Overrides Sub OnNotifyMessage(ByVal m As System.Windows.Forms.Message)

        'Filter out the WM_ERASEBKGND message
        If m.Msg <> &H14 Then
            ' The same filter is repeated in all four classes, so editing one leaves the others
            ' unchanged.
            MyBase.OnNotifyMessage(m)
        End If

    End Sub

End Class
