Imports System.Reflection

''' <summary>
''' What the tests share: the program's main window, loaded once as the program starts it (its
''' Load builds the data tables, which can be done only once a process), and an answerer for the
''' message boxes the program shows while a test drives it.
''' </summary>
Friend Module TestSupport

    Private mainWindow As statecui.initfm

    ''' <summary>The main window, shown (and so loaded) on first use.</summary>
    Friend Function MainForm() As statecui.initfm
        If mainWindow Is Nothing Then
            mainWindow = statecui.My.MyProject.Forms.initfm
            mainWindow.Show()
            Application.DoEvents()
        End If
        Return mainWindow
    End Function

    ''' <summary>A sample scenario copied to a fresh folder, so that a test may change its files.</summary>
    Friend Function CopyOfSample(name As String) As String
        Dim source As String = Path.Combine(RepositoryFolder(), "samples", name)
        Dim target As String = Path.Combine(Path.GetTempPath(), "statecui-test-" & Guid.NewGuid().ToString("N"), name)
        My.Computer.FileSystem.CopyDirectory(source, target)
        Return target
    End Function

    Friend Function RepositoryFolder() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(folder, "samples")) AndAlso Directory.Exists(Path.Combine(folder, "tests"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function
End Module

''' <summary>
''' Answers every message box that opens while it is in use with the given button, and keeps the
''' texts shown, so a test can drive code that asks or warns through MsgBox.
''' </summary>
Friend Class MessageBoxAnswerer
    Implements IDisposable

    Private WithEvents Watch As New Timer With {.Interval = 50}
    Private ReadOnly Answer As DialogResult
    Friend ReadOnly Texts As New List(Of String)

    Friend Sub New(Optional answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        Watch.Start()
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                Dim text As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Texts.Add(CStr(text.GetValue(box)))
                box.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Stop()
    End Sub
End Class
