Option Strict Off
Option Explicit On

Module misc

    ''' <summary>
    ''' The text editor command found by SetupExternalTextEditor at start-up; empty if none.
    ''' </summary>
    Public ExternalTextEditor As String = ""

    ''' <summary>
    ''' Opens a text file (a report or model output just written) in the external text editor and
    ''' returns at once; the editor runs on its own.
    ''' </summary>
    Public Sub DisplayTextFileInEditor(ByVal myFileName As String)

        Dim editorStart As ProcessStartInfo

        Try
            ' The program joins paths with "\"; an editor on another system needs its own separator.
            If IO.Path.DirectorySeparatorChar <> "\"c Then
                myFileName = Replace(myFileName, "\", IO.Path.DirectorySeparatorChar)
            End If
            editorStart = New ProcessStartInfo(ExternalTextEditor, """" & myFileName & """")
            editorStart.UseShellExecute = False
            Process.Start(editorStart).Dispose()
        Catch ex As Exception
            MsgBox("The text editor could not open " & myFileName & ": " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Module
