' Pairs a display Name with an integer ItemData, and ToString returns Name so list controls show
' the text while the number stays attached.
Option Explicit On
Public Class Mylist

    Public Sub New()
    End Sub

    Public Sub New(Name As String, ID As Integer)
        Me.Name = Name
        Me.ItemData = ID
    End Sub

    Public Property Name As String = ""

    Public Property ItemData As Integer = 0

    Public Overrides Function ToString() As String

        Return Me.Name
    End Function

End Class
