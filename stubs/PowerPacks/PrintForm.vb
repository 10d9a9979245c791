' Stand-in for Visual Basic PowerPacks' PrintForm (not to be had here): the members the main
' program sets and calls. Print draws the form (DrawToBitmap) on one page through a
' PrintDocument, to the printer or, with PrintToPreview, into a print preview window.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class PrintForm
    Inherits System.ComponentModel.Component

    Public Property Form As Form
    Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
    Public Property DocumentName As String = "document"
    Public Property PrintFileName As String
    Private mySettings As New PrinterSettings
    ''' <summary>
    ''' Nothing (no stored settings) keeps the default printer's settings.
    ''' </summary>
    Public Property PrinterSettings As PrinterSettings
        Get
            Return mySettings
        End Get
        Set(ByVal value As PrinterSettings)
            If value IsNot Nothing Then mySettings = value
        End Set
    End Property

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    Public Sub Print()
        If Form Is Nothing Then Throw New InvalidOperationException("No form to print")
        Dim bmp As New Bitmap(Form.Width, Form.Height)
        Form.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Dim doc As New PrintDocument
        doc.DocumentName = DocumentName
        doc.PrinterSettings = PrinterSettings
        doc.DefaultPageSettings.Landscape = PrinterSettings.DefaultPageSettings.Landscape
        AddHandler doc.PrintPage, Sub(s As Object, e As PrintPageEventArgs)
                                      ' Scaled down to the page's margins where the form is bigger.
                                      Dim r As Rectangle = e.MarginBounds
                                      Dim f As Double = Math.Min(1.0, Math.Min(r.Width / bmp.Width, r.Height / bmp.Height))
                                      e.Graphics.DrawImage(bmp, r.X, r.Y, CInt(bmp.Width * f), CInt(bmp.Height * f))
                                  End Sub
        If PrintAction = PrintAction.PrintToPreview Then
            Using dlg As New PrintPreviewDialog
                dlg.Document = doc
                dlg.ShowDialog()
            End Using
        Else
            doc.Print()
        End If
    End Sub
End Class
