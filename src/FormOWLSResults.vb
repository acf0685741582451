' Shows the OWLS analysis text from owlText in an MDI child window sized from FormMain, and prints
' it over as many pages as it needs. Print copies the text box into PrintOut and resets the page
' count. If the dialog is confirmed, it starts the job, and PrintPage then runs once per page.
' Each page gets a title, a rule and the next chunk of text from PrintOffset. PrintOffset carries
' across pages and returns to zero after the last one, so the next job starts from the beginning.
Imports System.Drawing.Printing

Public Class FormOWLSResults
    ''' <summary>
    ''' Text to print, copied from the text box by Print; PrintPage reads each page's chunk from it.
    ''' </summary>
    Dim PrintOut As String

    Dim CurrentPage As Integer
    Private Sub FormOWLSResults_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Width = Math.Floor(FormMain.Width * 0.75)
        Me.Height = Math.Floor(FormMain.Height * 0.5)
        Me.MdiParent = FormMain
        txtResults.Text = owlText
    End Sub
    Public Sub Print()

        PrintOut = txtResults.Text
        CurrentPage = 0
        PrintDialog.Document = PrintDocument
        If PrintDialog.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        PrintDocument.Print()
    End Sub
    ''' <summary>
    ''' Count of characters already printed in the current job, kept between PrintPage calls.
    ''' </summary>
    Dim PrintOffset As Integer
    Private Sub PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim f As Font
        Dim fTitle As Font
        CurrentPage = CurrentPage + 1
        Dim Title As String = "Veldevex OWLS Analysis "
        f = New Font("Courier New", 10, FontStyle.Regular)
        fTitle = New Font("Courier New", 14, FontStyle.Bold)
        Dim MeasureArea As RectangleF
        Dim chars, lines, TopMargin, LeftMargin, PrintHeight, PrintWidth, swap As Integer
        With PrintDocument.DefaultPageSettings
            'Set page height to paper size minus margins
            PrintHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom + 80
            PrintWidth = .PaperSize.Width - .Margins.Left - .Margins.Right + 80
            'Set margins to account for hard clip margin
            LeftMargin = .Margins.Left - 40
            TopMargin = .Margins.Top - 40
        End With
        'Swap if orientation is landscape
        If PrintDocument.DefaultPageSettings.Landscape Then
            swap = PrintHeight
            PrintHeight = PrintWidth
            PrintWidth = swap
        End If
        lines = PrintHeight / f.Height
        MeasureArea = New RectangleF(LeftMargin, TopMargin, PrintWidth, PrintHeight)

        Dim oStringFormat As New System.Drawing.StringFormat(StringFormatFlags.LineLimit)


        ' The three leading CrLf pairs leave room for the title drawn at the same top edge.
        ' MeasureString sets chars to how many characters fit in the area, including those six.
        ' For example, if 500 fit, PrintOffset advances by 494.
        e.Graphics.MeasureString("" & vbCrLf & vbCrLf & vbCrLf & Mid(PrintOut, PrintOffset + 1), _
   f, New SizeF(PrintWidth, PrintHeight), _
   oStringFormat, chars, lines)

        e.Graphics.DrawString(Title, _
          fTitle, Brushes.Black, MeasureArea, oStringFormat)
        e.Graphics.DrawLine(Pens.Black, LeftMargin, TopMargin + 20, PrintWidth, TopMargin + 20)


        e.Graphics.DrawString("" & vbCrLf & vbCrLf & vbCrLf & Mid(PrintOut, PrintOffset + 1), _
          f, Brushes.Black, MeasureArea, oStringFormat)
        f.Dispose()
        fTitle.Dispose()
        oStringFormat.Dispose()
        ' Remove the six characters of the three leading CrLf pairs, so PrintOffset becomes the offset of
        ' the first unprinted character.
        PrintOffset = PrintOffset + (chars - 6)
        If PrintOffset < PrintOut.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            PrintOffset = 0
        End If
    End Sub
End Class
