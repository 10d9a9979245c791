Imports System.Drawing.Printing
Imports System.Drawing

Public Class frmPrintProtocolFile
    Private StringToPrint As String
    Private PageNumber As Int32 = 0
    '
    '--------- Button OK pressed. Set string to print -------- 
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        ' Resetting the counter makes each print job number its pages from 1 again.
        PageNumber = 0
        ' PrintPage cuts the printed part off this copy page by page, so the text box itself is
        ' left unchanged.
        StringToPrint = TxtBxPrint.Text
        PrintDocument1.DocumentName = Me.Text
        ' Print raises PrintPage once per page for as long as the handler sets HasMorePages to
        ' True.
        PrintDocument1.Print()
        Me.Close()
    End Sub
    '
    ' --------------------- Print page --------------------------
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PageNumber += 1
        Dim StrFrmt = New StringFormat()
        Dim prtFont As Font = TxtBxPrint.Font
        Dim rctg = New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height)
        ' The measuring area is one font line shorter than the drawing rectangle, so the counted
        ' text fits with a line to spare.
        Dim sze As SizeF = New SizeF(e.MarginBounds.Width, e.MarginBounds.Height - prtFont.GetHeight(e.Graphics))
        StrFrmt.Trimming = System.Drawing.StringTrimming.Word
        Dim ChrLstLin As Integer
        Dim LinCnt As Integer
        ' ChrLstLin receives how many characters fit on this page when wrapping at word
        ' boundaries.
        e.Graphics.MeasureString(StringToPrint, prtFont, sze, StrFrmt, ChrLstLin, LinCnt)
        Dim Str = StringToPrint.Substring(0, ChrLstLin)
        e.Graphics.DrawString(Str, prtFont, Brushes.Black, rctg, StrFrmt)
        StrFrmt.Dispose()
        ' For example, with 5000 characters left and 1800 fitting, the last 3200 characters become
        ' the text for the next page.
        If ChrLstLin < StringToPrint.Length Then
            StringToPrint = StringToPrint.Substring(ChrLstLin)
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' The header holds the page number and the form caption, and it sits at the page corner
        ' outside the margins.
        e.Graphics.DrawString("Page " & PageNumber & "/" & Text, prtFont, Brushes.Black, 2, 2)
    End Sub
    '
    '----------------- Abbrechen pressed --------------
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
    '
    '----------- Init -------------------------
    Private Sub frmPrintProtocolFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The text box can only be edited while the checkbox is ticked.
        TxtBxPrint.Enabled = ChkBxEdit.Checked
    End Sub
    '
    '---------------- ChkBxEdit changed by user --------------------
    Private Sub ChkBxEdit_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBxEdit.CheckedChanged
        TxtBxPrint.Enabled = ChkBxEdit.Checked
    End Sub
End Class
