' Stand-in for the Visual Basic Power Packs' PrintForm component (not to be had here): it prints
' a picture of a form through System.Drawing.Printing.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(ByVal Container As IContainer)
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        Public Sub Print()
            Dim picture As New Bitmap(Form.ClientSize.Width, Form.ClientSize.Height)
            Form.DrawToBitmap(picture, New Rectangle(Point.Empty, picture.Size))
            If PrintAction = PrintAction.PrintToFile Then
                ' Saves a bitmap image of the form, not the Encapsulated PostScript file that the
                ' Power Packs component writes for PrintToFile.
                picture.Save(PrintFileName)
                Return
            End If
            Dim document As New PrintDocument()
            document.DocumentName = DocumentName
            If PrinterSettings IsNot Nothing Then document.PrinterSettings = PrinterSettings
            AddHandler document.PrintPage, Sub(sender, e) e.Graphics.DrawImage(picture, e.MarginBounds.Location)
            If PrintAction = PrintAction.PrintToPreview Then
                Using preview As New PrintPreviewDialog()
                    preview.Document = document
                    preview.ShowDialog()
                End Using
            Else
                document.Print()
            End If
        End Sub

    End Class

End Namespace
