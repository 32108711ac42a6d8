' Builds an insurance quote letter from what Form1 holds, in two ways: as styled text in
' RichTextBox1 when the form loads, and as text drawn on a printed page. Both buttons open a print
' preview of PrintDocument1. Its PrintPage handler reads Form1's text boxes and the rows of
' DataGridView2 and DataGridView3 again each time a page is drawn, so the page shows their current
' state. Under Mono the load handler also hooks the preview's print button. That button then
' prints through MonoPrintController, which rescales each page so the hundredth-of-an-inch
' coordinates land in place.
Imports System.Drawing.Printing
Public Class Form3
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Gestione Testata Stampa
        RichTextBox1.Text = "Facsimile Preventivo"
        RichTextBox1.Text &= vbLf & vbLf & vbLf & vbLf & vbLf & "Intermediario Assicurativo" &
                         vbLf & "XXXX" &
                         vbLf & "Via XXXXXX n.7" &
                         vbLf & "84100 - Salerno" &
                         vbLf & "P.IVA: XXXXXXXXX"

        ' Each length is taken right after a block is appended, so it marks where the next block
        ' begins; the selection steps below use these marks as offsets.
        Dim int_text1 As Integer = RichTextBox1.TextLength
        RichTextBox1.Text &= vbLf & vbLf & vbLf & "Preventivo"
        Dim int_text2 As Integer = RichTextBox1.TextLength
        RichTextBox1.Text &= vbLf & vbLf & vbLf & "Egr. Signor " & Form1.TextBox1.Text & " " & Form1.TextBox2.Text & " , con codice fiscale " & Form1.MaskedTextBox2.Text
        Dim int_text3 As Integer = RichTextBox1.TextLength

        RichTextBox1.Text &= vbLf & vbLf & vbLf & "--------------------------------------------------------------"
        Dim int_text4 As Integer = RichTextBox1.TextLength

        ' "Facsimile Preventivo" is 20 characters, so the title is characters 0 to 19 and the next
        ' range starts at 21, past the line break.
        Dim int_text0 As Integer = "Facsimile Preventivo".Length
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = int_text0
        RichTextBox1.SelectionFont = New Font("Arial", 16, FontStyle.Bold)
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        int_text0 += 1

        ' The later ranges overlap the earlier ones because each length is a running total. Each
        ' later step restyles text an earlier step already set, so the order of these blocks
        ' decides which font each part keeps.
        RichTextBox1.SelectionStart = int_text0
        RichTextBox1.SelectionLength = int_text1
        RichTextBox1.SelectionFont = New Font("Arial", 11, FontStyle.Regular)
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        int_text1 += 1

        RichTextBox1.SelectionStart = int_text1
        RichTextBox1.SelectionLength = int_text2
        RichTextBox1.SelectionFont = New Font("Arial", 14, FontStyle.Bold)
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        int_text2 += 1

        RichTextBox1.SelectionStart = int_text2
        RichTextBox1.SelectionLength = int_text3
        RichTextBox1.SelectionFont = New Font("Arial", 10, FontStyle.Bold)
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        int_text3 += 1

        ' The dashed rule is styled last and centred; alignment applies to whole paragraphs, not
        ' just the selected characters.
        RichTextBox1.SelectionStart = int_text3
        RichTextBox1.SelectionLength = int_text4
        RichTextBox1.SelectionFont = New Font("Symbol", 10, FontStyle.Bold)
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center

        ' Mono's preview dialog, whose toolbar is a ToolBar where .NET's is a ToolStrip, only
        ' logs a click on its print button (Tag 0), and leaves the document on its preview
        ' controller; so the letter is sent to the printer from here.
        For Each Barra As ToolBar In PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
            AddHandler Barra.ButtonClick, Sub(s, a)
                                              ' Equals boxes the 0 and compares values, so only an
                                              ' Integer Tag of 0 matches; a Nothing Tag never
                                              ' does.
                                              If Equals(a.Button.Tag, 0) Then
                                                  ' The controller stays on PrintDocument1 after this,
                                                  ' so any later Print call also goes through the
                                                  ' scaled controller.
                                                  PrintDocument1.PrintController = New MonoPrintController
                                                  PrintDocument1.Print()
                                              End If
                                          End Sub
        Next
    End Sub

    ''' <summary>
    ''' Both buttons run identical code; showing the preview makes the dialog raise PrintPage to
    ''' render the page.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.PrintPreviewDialog1.Document = PrintDocument1
        Me.PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.PrintPreviewDialog1.Document = PrintDocument1
        Me.PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Coordinates are in hundredths of an inch. HasMorePages is never set, so the document is
    ''' always one page whatever the row counts.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PrintDocument1.DocumentName = "Insurance Quote"
        Dim font_textTitle As New Font("Arial", 16, FontStyle.Bold)
        Dim font_textHead1 As New Font("Arial", 12, FontStyle.Bold)
        Dim font_textHead2 As New Font("Arial", 12, FontStyle.Regular)
        Dim font_textHeadCont1 As New Font("Arial", 14, FontStyle.Bold)
        Dim font_textCont1 As New Font("Arial", 11, FontStyle.Regular)
        Dim font_textCont1Head As New Font("Arial", 11, FontStyle.Bold)

        ' These strings start as Nothing. If TextBox4 or TextBox5 holds a value no Case lists, the
        ' & concatenations below treat Nothing as an empty string and simply omit that word.
        Dim str_salutation As String : Dim str_vehicle As String : Dim str_plated As String
        Dim str_annotation1 As String : Dim str_annotation2 As String
        Dim str_annotation21 As String : Dim str_annotation22 As String

        Dim str_cell0 As String : Dim str_cell1 As String : Dim str_cell2 As String

        'Cliente Entity
        Select Case Form1.TextBox4.Text
            Case "M"
                str_salutation = "Signor "
            Case "F"
                str_salutation = "Signora "
        End Select
        'Tipologia Veicolo
        Select Case Form1.TextBox5.Text
            Case "Automobile"
                str_vehicle = "sulla sua automobile "
                str_plated = "targata "
            Case "Moto"
                str_vehicle = "sulla sua moto "
                str_plated = "targata "
            Case "Camper"
                str_vehicle = "sul suo camper "
                str_plated = "targato "
            Case "Camion"
                str_vehicle = "sul suo camion "
                str_plated = "targato "
            Case "Veicolo Speciale"
                str_vehicle = "sul suo veicolo speciale "
                str_plated = "targato "
        End Select

        ' The last grid row is not counted as a company, so a RowCount of 2 means one quote and
        ' takes the singular heading.
        If Form1.DataGridView3.RowCount <= 2 Then
            str_annotation1 = "Preventivo di Assicurazione"
        Else
            If Form1.DataGridView3.RowCount > 2 Then
                str_annotation1 = "Preventivi di Assicurazione"
            End If
        End If

        ' The opening sentence is split across three strings, drawn 20 units apart, because
        ' DrawString at a point does not wrap text.
        str_annotation2 = str_salutation & Form1.TextBox1.Text & " " & Form1.TextBox2.Text & ", con codice fiscale " & Form1.MaskedTextBox2.Text & ", abbiamo provveduto a formulare"
        str_annotation21 = "dei preventivi " & str_vehicle & str_plated & Form1.TextBox3.Text & ", in base alle garanzie da lei richieste, di seguito"
        str_annotation22 = "riportate:"

        e.Graphics.DrawString("Facsimile Preventivo", font_textTitle, Brushes.Black, 300, 100)


        e.Graphics.DrawString("Intermediario Assicurativo", font_textHead1, Brushes.Black, 50, 170)
        e.Graphics.DrawString("XXXX DDDDD", font_textHead2, Brushes.Black, 50, 200)
        e.Graphics.DrawString("Via XXXXXX n.7", font_textHead2, Brushes.Black, 50, 230)
        e.Graphics.DrawString("84100 - Salerno (SA)", font_textHead2, Brushes.Black, 50, 260)
        e.Graphics.DrawString("P.IVA: XXXXXXXXX", font_textHead2, Brushes.Black, 50, 290)

        e.Graphics.DrawString(str_annotation1, font_textHeadCont1, Brushes.Black, 50, 350)
        e.Graphics.DrawString(str_annotation2, font_textCont1, Brushes.Black, 50, 410)
        e.Graphics.DrawString(str_annotation21, font_textCont1, Brushes.Black, 50, 430)
        e.Graphics.DrawString(str_annotation22, font_textCont1, Brushes.Black, 50, 450)

        Dim y_position As Integer = 470
        Dim count_dg As Integer = 0
        ' The last grid row is never printed. This matches the insurer message below, which treats a
        ' RowCount of 1 as no insurers.
        While count_dg < Form1.DataGridView2.RowCount - 1
            ' Value is an Object assigned to a String, so this relies on implicit conversion.
            str_cell0 = Form1.DataGridView2.Rows(count_dg).Cells(0).Value
            str_cell1 = Form1.DataGridView2.Rows(count_dg).Cells(1).Value
            str_cell2 = Form1.DataGridView2.Rows(count_dg).Cells(2).Value

            e.Graphics.DrawString("Tipo Garanzia:", font_textCont1Head, Brushes.Black, 50, y_position)
            e.Graphics.DrawString(str_cell0, font_textCont1, Brushes.Black, 50 + 115, y_position)
            e.Graphics.DrawString("Massimale:", font_textCont1Head, Brushes.Black, 50, y_position + 20)
            e.Graphics.DrawString(str_cell1, font_textCont1, Brushes.Black, 50 + 85, y_position + 20)
            e.Graphics.DrawString("Franchigia:", font_textCont1Head, Brushes.Black, 50, y_position + 40)
            e.Graphics.DrawString(str_cell2, font_textCont1, Brushes.Black, 50 + 85, y_position + 40)
            y_position += 70
            count_dg += 1
        End While


        ' The message depends on the same company count as the heading. With a RowCount of 1 or
        ' less, the single line is drawn at y_position + 20 without advancing y_position.
        ' Otherwise y_position moves down 20 first and the second line goes 20 below it.
        If Form1.DataGridView3.RowCount <= 1 Then
            str_annotation22 = "Purtroppo, nessuna Compagnia di Assicurazione consente un contratto siffatto!"
            e.Graphics.DrawString(str_annotation22, font_textHead1, Brushes.Black, 50, y_position + 20)
        ElseIf Form1.DataGridView3.RowCount = 2 Then
            str_annotation22 = "Solo una Compagnia di Assicurazione consente un contratto siffatto, fornendo"
            y_position += 20
            e.Graphics.DrawString(str_annotation22, font_textHead1, Brushes.Black, 50, y_position)
            str_annotation22 = "il seguente preventivo:"
            e.Graphics.DrawString(str_annotation22, font_textHead1, Brushes.Black, 50, y_position + 20)
        ElseIf Form1.DataGridView3.RowCount > 2 Then
            str_annotation22 = "Le Compagnie di Assicurazione che consentono un siffatto contratto, forniscono"
            y_position += 20
            e.Graphics.DrawString(str_annotation22, font_textHead1, Brushes.Black, 50, y_position)
            str_annotation22 = "i seguenti preventivi:"
            e.Graphics.DrawString(str_annotation22, font_textHead1, Brushes.Black, 50, y_position + 20)
        End If

        count_dg = 0
        ' Worked case: two guarantee rows and a RowCount of 3 give y_position 610, then 630 for
        ' the message, then 690 here. The companies are then drawn at 690 and 740, each taking a
        ' 50-unit step.
        y_position += 60

        While count_dg < Form1.DataGridView3.RowCount - 1
            str_cell0 = Form1.DataGridView3.Rows(count_dg).Cells(0).Value
            str_cell1 = Form1.DataGridView3.Rows(count_dg).Cells(1).Value

            e.Graphics.DrawString("Compagnia:", font_textCont1Head, Brushes.Black, 50, y_position)
            e.Graphics.DrawString(str_cell0, font_textCont1, Brushes.Black, 50 + 90, y_position)
            e.Graphics.DrawString("Premio:", font_textCont1Head, Brushes.Black, 50, y_position + 20)
            e.Graphics.DrawString(str_cell1, font_textCont1, Brushes.Black, 50 + 60, y_position + 20)
            y_position += 50
            count_dg += 1
        End While

        ' The fonts are created anew for each page and released here, so their handles do not
        ' build up across previews.
        font_textTitle.Dispose() : font_textHead1.Dispose() : font_textHead2.Dispose()
        font_textHeadCont1.Dispose() : font_textCont1.Dispose() : font_textCont1Head.Dispose()
    End Sub

    ''' <summary>
    ''' Under Mono a printer's page takes the Display unit as a point (1/72 inch), not as the
    ''' hundredth of an inch that PrintPage draws in, so each page is scaled back by 72/100.
    ''' </summary>
    Private Class MonoPrintController
        Inherits StandardPrintController

        ''' <summary>
        ''' Assigning to OnStartPage sets the return value and also names the Graphics so it can be
        ''' transformed before being returned. The transform is applied on every page start. For
        ''' example, the title's x of 300 (three inches) becomes 216 points, which is still three
        ''' inches.
        ''' </summary>
        Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
            OnStartPage = MyBase.OnStartPage(document, e)
            OnStartPage.ScaleTransform(0.72F, 0.72F)
        End Function
    End Class
End Class
