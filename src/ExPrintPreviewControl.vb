' Wraps the print preview control so that the mouse wheel zooms around the pointer and a click
' gives it focus. The constructor turns off automatic zoom and looks up a non-public field and
' method of the base class by reflection. The wheel handler reads the scroll position from that
' field, changes Zoom, and then writes a new position back through that method. If either lookup
' returns Nothing, zooming still happens but the view does not stay anchored.
Imports System.Reflection

Public Class ExPrintPreviewControl
    Inherits System.Windows.Forms.PrintPreviewControl

    Private _oldposition As Point
    Private _currentposition As Point
    Private _type As Type
    Private _minfo As MethodInfo
    Private _finfo As FieldInfo

    Public Sub New()
        MyBase.New()

        AutoZoom = False

        _type = GetType(PrintPreviewControl)
        _finfo = _type.GetField("position", BindingFlags.Instance Or _
        BindingFlags.NonPublic Or BindingFlags.ExactBinding)
        _minfo = _type.GetMethod("SetPositionNoInvalidate", BindingFlags.Instance Or _
        BindingFlags.NonPublic Or BindingFlags.ExactBinding)
    End Sub

    ''フォーカスを自動的に設定
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Taking focus on click lets later wheel messages reach this control.
        Me.Select()
    End Sub

    ''カーソル位置を中心としたズーム
    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        ' The clamps below keep Zoom inside 1/32 to 128, so this guard only stops the wheel when
        ' Zoom was set outside that range elsewhere.
        If Zoom < 0.03125 Or 128 < Zoom Then Exit Sub
        ' Each notch multiplies or divides by this factor, so four notches exactly double or halve
        ' the zoom.
        Dim k As Double = Math.Sqrt(Math.Sqrt(2))  '2の四乗根
        MyBase.OnMouseWheel(e)

        ' Mono's PrintPreviewControl has neither the field nor the method: there the zoom keeps no
        ' point under the pointer.
        Dim p As Point = If(_finfo Is Nothing, Point.Empty, CType(_finfo.GetValue(Me), Point))
        ' The offset plus the pointer, divided by Zoom, gives the page point under the pointer.
        ' For example, p.X 100, e.X 50 and Zoom 1.5 give x 100.
        Dim x As Integer = CInt((p.X + e.X) / Zoom)
        Dim y As Integer = CInt((p.Y + e.Y) / Zoom)

        If e.Delta < 0 Then
            Zoom /= k
            If Zoom < 0.03125 Then Zoom = 0.03125
            ' This puts the same page point back under the pointer. With x 100, the new Zoom 2 and
            ' e.X 50, p.X becomes 150.
            p.X = CInt(x * Zoom - e.X)
            p.Y = CInt(y * Zoom - e.Y)
            If _minfo IsNot Nothing Then _minfo.Invoke(Me, New Object() {p})
        Else
            Zoom *= k
            If 128 < Zoom Then Zoom = 128
            p.X = CInt(x * Zoom - e.X)
            p.Y = CInt(y * Zoom - e.Y)
            If _minfo IsNot Nothing Then _minfo.Invoke(Me, New Object() {p})
        End If

    End Sub
End Class
