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

    ''' <summary>A copy of a sample scenario, opened in the main window; returns the copy's folder.</summary>
    Friend Function OpenCopyOfSample(name As String) As String
        Dim folder As String = CopyOfSample(name)
        Using New MessageBoxAnswerer()
            MainForm().scenario_open(Path.Combine(folder, If(name = "climate", "climsample.rcu", "strsample.rcu")))
        End Using
        Return folder
    End Function

    ''' <summary>
    ''' File › Create new StateCU "subset" scenario of the open scenario, keeping the stations or
    ''' structures of the given IDs; its question whether to open the subset is answered No.
    ''' </summary>
    Friend Sub CreateSubset(name As String, ParamArray ids As String())
        Dim dialog As New statecui.frmCreateNew
        dialog.Show()
        dialog.txtName.Text = name
        For i As Integer = 0 To dialog.lstEntries.Items.Count - 1
            If ids.Any(Function(id) dialog.lstEntries.Items(i).ToString().StartsWith(id & " ")) Then dialog.lstEntries.SetItemChecked(i, True)
        Next
        Using New MessageBoxAnswerer(DialogResult.No)
            dialog.cmdCreate.PerformClick()
        End Using
    End Sub

    Friend Function RepositoryFolder() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(folder, "samples")) AndAlso Directory.Exists(Path.Combine(folder, "tests"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    Friend Function MenuItem(form As Form, name As String) As ToolStripMenuItem
        Return form.Controls.OfType(Of MenuStrip)().SelectMany(Function(strip) AllItems(strip.Items)).First(Function(item) item.Name = name)
    End Function

    Friend Function AllItems(items As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        Dim menuItems As IEnumerable(Of ToolStripMenuItem) = items.OfType(Of ToolStripMenuItem)()
        Return menuItems.Concat(menuItems.SelectMany(Function(item) AllItems(item.DropDownItems)))
    End Function

    ''' <summary>The data table an editor shows in its grid of the given name.</summary>
    Friend Function GridTable(form As Form, name As String) As DataTable
        Return CType(CType(form.Controls.Find(name, True).Single(), DataGridView).DataSource, DataTable)
    End Function

    ''' <summary>The record of a written file that starts with the given text.</summary>
    Friend Function Record(file As String, start As String) As String
        Return IO.File.ReadAllLines(file).Single(Function(line) line.StartsWith(start))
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

''' <summary>
''' Runs an action on the first visible form of type T that opens while it is in use: a modal
''' form (ShowDialog) blocks the test, so a timer drives it from inside its message loop. A
''' failure inside the action closes the form and is raised again by Check.
''' </summary>
Friend NotInheritable Class OnShown(Of T As Form)
    Implements IDisposable

    Private WithEvents Watch As New Timer With {.Interval = 50}
    Private ReadOnly Act As Action(Of T)
    Private Ran As Boolean
    Private Failure As Exception

    Friend Sub New(act As Action(Of T))
        Me.Act = act
        Watch.Start()
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        Dim shown As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(form) form.Visible)
        If shown Is Nothing Then Return
        Watch.Stop()
        Ran = True
        Try
            Act(shown)
        Catch failed As Exception
            Failure = failed
            If shown.Visible Then shown.Close()
        End Try
    End Sub

    ''' <summary>Fails when the form never opened or the action failed.</summary>
    Friend Sub Check()
        If Failure IsNot Nothing Then Throw New Exception(GetType(T).Name & ": " & Failure.Message, Failure)
        Assert.True(Ran, GetType(T).Name & " was not shown")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Stop()
        Check()
    End Sub
End Class

''' <summary>
''' Answers the next showing of a file dialog by typing the given full path into its file name
''' box and choosing its Save/Open button (the fields of Mono's own dialog form).
''' </summary>
Friend NotInheritable Class FileDialogAnswerer
    Implements IDisposable

    Private WithEvents Watch As New Timer With {.Interval = 50}
    Private ReadOnly Dialog As FileDialog
    Private ReadOnly FileName As String

    Friend Sub New(dialog As FileDialog, fileName As String)
        Me.Dialog = dialog
        Me.FileName = fileName
        Watch.Start()
    End Sub

    Private Function Part(Of TPart)(name As String) As TPart
        Return CType(GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog), TPart)
    End Function

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        Dim form As Form = Part(Of Form)("form")
        If form Is Nothing OrElse Not form.Visible Then Return
        Watch.Stop()
        Part(Of ComboBox)("fileNameComboBox").Text = FileName
        Part(Of Button)("openSaveButton").PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Stop()
    End Sub
End Class
