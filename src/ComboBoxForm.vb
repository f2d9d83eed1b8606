' A ComboBox that draws a border over itself after each paint message, using a color, width and
' style that the public properties read and write. Setting a property does not repaint, so the new
' border appears on the next paint.
Imports System.Windows.Forms
Imports System

Public Class ComboBoxForm
    Inherits ComboBox

    Const WM_PAINT As Integer = &HF

    Private _BorderColor As Drawing.Color = SystemColors.ControlText

    Private _BorderStyle As ButtonBorderStyle = ButtonBorderStyle.None
    Private _BorderWidth As Integer = 1

    ''' <summary>
    ''' The base handler runs first, so the border is drawn over the control's own painting rather
    ''' than under it.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        Select Case m.Msg
            Case WM_PAINT
                DrawRectangle()
                Exit Select
        End Select
    End Sub

    Private Sub DrawRectangle()
        Try

            Using g As Drawing.Graphics = Me.CreateGraphics()
                ' The same color, width and style are passed for all four sides, and any exception
                ' while drawing is ignored.
                ControlPaint.DrawBorder(g, Me.ClientRectangle, BorderColor, BorderWidth, BorderStyle, _
                    BorderColor, BorderWidth, BorderStyle, _
                    BorderColor, BorderWidth, BorderStyle, _
                    BorderColor, BorderWidth, BorderStyle)
            End Using

        Catch

        End Try
    End Sub

    Public Property BorderColor() As Drawing.Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal Value As Drawing.Color)
            _BorderColor = Value
        End Set
    End Property

    Public Property BorderStyle() As ButtonBorderStyle
        Get
            Return _BorderStyle
        End Get
        Set(ByVal Value As ButtonBorderStyle)
            _BorderStyle = Value
        End Set
    End Property

    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal Value As Integer)
            ' Negative widths become 1 and widths above 3 become 3, so -2 gives 1, 5 gives 3, and
            ' 0 is kept.
            If Value < 0 Then Value = 1
            If Value > 3 Then Value = 3
            _BorderWidth = Value
        End Set
    End Property

End Class
