' Stand-in for Visual Basic PowerPacks' PrintForm (not to be had here): the members the main
' program sets and calls. Print takes the form as it shows on the screen (Mono's DrawToBitmap
' paints the form without its controls) and draws it on one page through a PrintDocument, to the
' printer or, with PrintToPreview, into a print preview window whose print button prints it.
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

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    Public Sub Print()
        If Form Is Nothing Then Throw New InvalidOperationException("No form to print")
        ' An MDI child's Location is in its MDI client's coordinates; only its part inside the
        ' client shows.
        Dim area As New Rectangle(Form.Location, Form.Size)
        If Form.Parent IsNot Nothing Then area.Intersect(Form.Parent.ClientRectangle)
        Dim bmp As New Bitmap(area.Width, area.Height)
        Form.Refresh()
        Application.DoEvents()
        Dim origin As Point = If(Form.Parent Is Nothing, area.Location, Form.Parent.PointToScreen(area.Location))
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(origin, Point.Empty, bmp.Size)
        End Using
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
                ' Mono's preview window has a ToolBar whose print button (Tag 0) does nothing.
                For Each c As Control In dlg.Controls
                    If TypeOf c Is ToolBar Then
                        AddHandler CType(c, ToolBar).ButtonClick, Sub(s As Object, e As ToolBarButtonClickEventArgs)
                                                                        If TypeOf e.Button.Tag Is Integer AndAlso CInt(e.Button.Tag) = 0 Then
                                                                            doc.PrintController = New StandardPrintController
                                                                            doc.Print()
                                                                        End If
                                                                    End Sub
                    End If
                Next
                dlg.ShowDialog()
            End Using
        Else
            doc.Print()
        End If
    End Sub
End Class
