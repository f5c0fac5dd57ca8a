' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm, which is not to be had here.
' Only the members the main window uses. It renders the form into a bitmap and prints that image
' through System.Drawing.Printing to the printer chosen in PrinterSettings.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Property Form As Form
        Public Property DocumentName As String = "document"
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As New PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub Print()
            Dim image As New Bitmap(Form.Width, Form.Height)
            Form.DrawToBitmap(image, New Rectangle(0, 0, Form.Width, Form.Height))
            DrawChildren(Form, image, Point.Empty)
            Dim document As New PrintDocument
            document.DocumentName = DocumentName
            document.PrinterSettings = PrinterSettings
            ' As Windows does, "Print to file" without a file name asks for one (Mono would crash on it).
            If PrinterSettings.PrintToFile AndAlso String.IsNullOrEmpty(PrinterSettings.PrintFileName) Then
                Using ask As New SaveFileDialog With {.Title = "Print to file", .FileName = DocumentName & ".ps"}
                    If ask.ShowDialog() <> DialogResult.OK Then
                        image.Dispose()
                        Return
                    End If
                    PrinterSettings.PrintFileName = ask.FileName
                End Using
            End If
            AddHandler document.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    Dim scale As Single = Math.Min(1.0F, Math.Min(e.MarginBounds.Width / image.Width, e.MarginBounds.Height / image.Height))
                    e.Graphics.DrawImage(image, e.MarginBounds.Left, e.MarginBounds.Top, image.Width * scale, image.Height * scale)
                End Sub
            document.Print()
            image.Dispose()
        End Sub

        ' Mono's DrawToBitmap paints only the control itself, so each visible child is drawn on top
        ' at its place, bottom of the z-order first.
        Private Shared Sub DrawChildren(parent As Control, image As Bitmap, offset As Point)
            For i As Integer = parent.Controls.Count - 1 To 0 Step -1
                Dim child As Control = parent.Controls(i)
                If child.Visible Then
                    Dim at As New Point(offset.X + child.Left, offset.Y + child.Top)
                    child.DrawToBitmap(image, New Rectangle(at, child.Size))
                    DrawChildren(child, image, at)
                End If
            Next
        End Sub
    End Class

End Namespace
