' Stands in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm (Visual Basic Power Packs),
' which is not to be had here. Print() takes a picture of the form's client area from the screen
' and prints it through a PrintDocument; where no printer is installed it saves the picture as a
' PNG file instead and tells the user where.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Private mDocumentName As String = "document"
        Private mForm As System.Windows.Forms.Form
        Private mPrintAction As System.Drawing.Printing.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Private mPrinterSettings As PrinterSettings
        Private mPrintFileName As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>The name the print job is given; also the PNG file's name when no other is set.</summary>
        Public Property DocumentName() As String
            Get
                Return mDocumentName
            End Get
            Set(ByVal value As String)
                mDocumentName = value
            End Set
        End Property

        ''' <summary>The form to print.</summary>
        Public Property Form() As System.Windows.Forms.Form
            Get
                Return mForm
            End Get
            Set(ByVal value As System.Windows.Forms.Form)
                mForm = value
            End Set
        End Property

        ''' <summary>Set by the forms' designers to PrintToPrinter, the only action printed.</summary>
        Public Property PrintAction() As PrintAction
            Get
                Return mPrintAction
            End Get
            Set(ByVal value As PrintAction)
                mPrintAction = value
            End Set
        End Property

        Public Property PrinterSettings() As PrinterSettings
            Get
                Return mPrinterSettings
            End Get
            Set(ByVal value As PrinterSettings)
                mPrinterSettings = value
            End Set
        End Property

        ''' <summary>The file printed to; with no printer, where the picture is saved.</summary>
        Public Property PrintFileName() As String
            Get
                Return mPrintFileName
            End Get
            Set(ByVal value As String)
                mPrintFileName = value
            End Set
        End Property

        ''' <summary>Prints what the form shows now.</summary>
        Public Sub Print()
            Dim picture As System.Drawing.Bitmap = TakePicture()
            Try
                Dim settings As System.Drawing.Printing.PrinterSettings = If(mPrinterSettings, New System.Drawing.Printing.PrinterSettings)
                If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 OrElse Not settings.IsValid Then
                    SavePicture(picture)
                    Exit Sub
                End If
                Using document As New PrintDocument
                    document.DocumentName = mDocumentName
                    document.PrinterSettings = settings
                    AddHandler document.PrintPage,
                        Sub(sender As Object, e As PrintPageEventArgs)
                            ' The picture keeps its size unless it is larger than the page.
                            Dim scale As Double = Math.Min(1.0, Math.Min(e.MarginBounds.Width / picture.Width, e.MarginBounds.Height / picture.Height))
                            e.Graphics.DrawImage(picture, e.MarginBounds.Left, e.MarginBounds.Top, CSng(picture.Width * scale), CSng(picture.Height * scale))
                            e.HasMorePages = False
                        End Sub
                    ' The forms print to the printer (PrintAction PrintToPrinter).
                    document.Print()
                End Using
            Catch ex As InvalidPrinterException
                SavePicture(picture)
            Finally
                picture.Dispose()
            End Try
        End Sub

        ''' <summary>The form's client area as it is on the screen.</summary>
        Private Function TakePicture() As System.Drawing.Bitmap
            If mForm Is Nothing Then Throw New InvalidOperationException("PrintForm has no form to print.")
            mForm.Refresh()
            Dim area As System.Drawing.Size = mForm.ClientSize
            Dim picture As New System.Drawing.Bitmap(Math.Max(1, area.Width), Math.Max(1, area.Height))
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(picture)
                g.CopyFromScreen(mForm.PointToScreen(System.Drawing.Point.Empty), System.Drawing.Point.Empty, picture.Size)
            End Using
            Return picture
        End Function

        ''' <summary>Saves the picture as PNG in PrintFileName, or else in the temporary folder, and says where.</summary>
        Private Sub SavePicture(ByVal picture As System.Drawing.Bitmap)
            Dim fileName As String = mPrintFileName
            If fileName = "" Then
                Dim name As String = If(mDocumentName = "", "document", mDocumentName)
                For Each ch As Char In System.IO.Path.GetInvalidFileNameChars()
                    name = name.Replace(ch, "_"c)
                Next
                fileName = System.IO.Path.Combine(System.IO.Path.GetTempPath(), name & ".png")
            End If
            picture.Save(fileName, System.Drawing.Imaging.ImageFormat.Png)
            System.Windows.Forms.MessageBox.Show("No printer is installed. The page was saved as a picture in" & vbCrLf & fileName,
                                                 mDocumentName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End Sub

    End Class

End Namespace
