' Stands in for FixedLengthString of Microsoft.VisualBasic.Compatibility.VB6 (the VB6 upgrade
' compatibility library), which is not to be had here. The program only declares such strings with
' their length (New VB6.FixedLengthString(n)) and reads nothing from them.
Option Strict Off
Option Explicit On

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString

        ''' <summary>A string of MaxChars characters; nothing reads it, so the length is not kept.</summary>
        Public Sub New(ByVal MaxChars As Integer)
        End Sub

    End Class

End Namespace
