' Stands in for the support functions of Microsoft.VisualBasic.Compatibility.VB6 (the VB6 upgrade
' compatibility library), which is not to be had here. Only the functions the program calls.
' Callers write both VB6.X (with Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6 or
' Imports Microsoft.VisualBasic.Compatibility) and Microsoft.VisualBasic.Compatibility.VB6.X;
' a module's members answer to both.
Option Strict Off
Option Explicit On

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        Private mTwipsPerPixelX As Double
        Private mTwipsPerPixelY As Double

        ''' <summary>
        ''' Formats like VB6's Format: Strings.Format after three fix-ups where .NET answers
        ''' differently. A numeric string is formatted as a number ("123.456", "#0.00" gives
        ''' 123.46), date tokens are read in any case ("YYYY-MM" gives 2001-03), and a trailing
        ''' point is kept ("#####0." gives "123.").
        ''' An empty format gives the plain text of the value.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Dim text As String
            If Expression Is Nothing OrElse IsDBNull(Expression) Then
                text = ""
            Else
                text = CStr(Expression)
            End If
            If Style Is Nothing OrElse Style = "" Then Return text

            If TypeOf Expression Is String Then
                ' A string that reads as a number is formatted as that number; other text is
                ' returned as it is.
                If IsNumeric(text) Then
                    Expression = CDbl(text)
                Else
                    Return text
                End If
            End If

            If TypeOf Expression Is Date Then
                Return Strings.Format(Expression, DateStyle(Style))
            End If

            If Style.EndsWith(".") AndAlso Style.Length > 1 AndAlso Style.IndexOfAny(New Char() {""""c, "\"c, ";"c}) < 0 Then
                ' .NET drops a decimal point with no digit after it; VB6 prints it.
                Return Strings.Format(Expression, Style.Substring(0, Style.Length - 1)) & "."
            End If
            Return Strings.Format(Expression, Style)
        End Function

        ''' <summary>
        ''' Turns VB6 date tokens, which are read in any case, into .NET ones: year and day tokens go
        ''' to lower case ("YYYY-MM" gives "yyyy-MM").
        ''' </summary>
        Private Function DateStyle(ByVal style As String) As String
            Return style.Replace("Y"c, "y"c).Replace("D"c, "d"c)
        End Function

        ''' <summary>The text of item Index of a combo box, as it shows in the list.</summary>
        Public Function GetItemString(ByVal ComboBox As System.Windows.Forms.ComboBox, ByVal Index As Integer) As String
            Return ComboBox.GetItemText(ComboBox.Items(Index))
        End Function

        ''' <summary>A copy of the array, same shape and bounds.</summary>
        Public Function CopyArray(ByVal Source As System.Array) As System.Array
            If Source Is Nothing Then Return Nothing
            Return CType(Source.Clone(), System.Array)
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        ''' <summary>1440 twips make an inch: 15 twips per pixel on a 96 dpi screen.</summary>
        Friend Function TwipsPerPixelX() As Double
            If mTwipsPerPixelX = 0 Then ReadScreenResolution()
            Return mTwipsPerPixelX
        End Function

        Friend Function TwipsPerPixelY() As Double
            If mTwipsPerPixelY = 0 Then ReadScreenResolution()
            Return mTwipsPerPixelY
        End Function

        Private Sub ReadScreenResolution()
            mTwipsPerPixelX = 15
            mTwipsPerPixelY = 15
            Try
                Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
                    If g.DpiX > 0 Then mTwipsPerPixelX = 1440 / g.DpiX
                    If g.DpiY > 0 Then mTwipsPerPixelY = 1440 / g.DpiY
                End Using
            Catch ex As Exception
                ' No screen to ask: keep 96 dpi.
            End Try
        End Sub

        ''' <summary>Shows a form: Modal 1 waits for it to close (ShowDialog), 0 does not.</summary>
        Public Sub ShowForm(ByVal Form As System.Windows.Forms.Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As System.Windows.Forms.Form = Nothing)
            If Modal = 1 Then
                Form.ShowDialog(OwnerForm)
            Else
                Form.Show(OwnerForm)
            End If
        End Sub

    End Module

End Namespace
