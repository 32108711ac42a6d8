''' <summary>
''' Lets the user pick a person and vehicle from a fixed grid and hands the choice to Form1. Load
''' fills seven columns with two sample rows, and the column order it sets is what the filter and
''' double-click handlers read by index. ComboBox1 picks the search field: its change handler shows
''' the matching input controls, and Button1 hides rows that fail that field's test. Double-clicking
''' a row copies its cells to Form1, derives birth date and sex from the fiscal code, fills Form1's
''' three grids with coverages chosen by row position and then closes this form.
''' </summary>
Public Class Form2

    ''' <summary>
    ''' Shows the input controls for the field chosen in ComboBox1, using the same index meanings as
    ''' Button1: 2 is the vehicle type picked from ComboBox2, 4 is an expiry range typed in the two
    ''' masked boxes, and every other index, including no selection, uses the free text box.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' No selection gets the same layout as indexes 0, 1 and 3, so clearing the selection
        ' returns to the text box layout.
        If ComboBox1.SelectedIndex = -1 Then
            TextBox1.Visible = True
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            MaskedTextBox1.Visible = False
            MaskedTextBox2.Visible = False
            ComboBox2.Visible = False
        ElseIf ComboBox1.SelectedIndex = 0 Then
            TextBox1.Visible = True
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            MaskedTextBox1.Visible = False
            MaskedTextBox2.Visible = False
            ComboBox2.Visible = False
        ElseIf ComboBox1.SelectedIndex = 1 Then
            TextBox1.Visible = True
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            MaskedTextBox1.Visible = False
            MaskedTextBox2.Visible = False
            ComboBox2.Visible = False
        ElseIf ComboBox1.SelectedIndex = 2 Then
            TextBox1.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = True
            MaskedTextBox1.Visible = False
            MaskedTextBox2.Visible = False
            ComboBox2.Visible = True
        ElseIf ComboBox1.SelectedIndex = 3 Then
            TextBox1.Visible = True
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            MaskedTextBox1.Visible = False
            MaskedTextBox2.Visible = False
            ComboBox2.Visible = False
        ElseIf ComboBox1.SelectedIndex = 4 Then
            TextBox1.Visible = False
            Label2.Visible = True
            Label3.Visible = True
            Label4.Visible = False
            MaskedTextBox1.Visible = True
            MaskedTextBox2.Visible = True
            ComboBox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Hides the rows that do not match the chosen field and value. No row is removed, because
    ''' the double-click handler keys its sample coverages on the row positions.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A date bound left empty or not a whole date is open.
        Dim Dal As Date
        Dim Al As Date
        ' Each bound must hold a two-digit day, a two-digit month and a four-digit year. Parsed
        ' dates carry no time, and neither do the expiry cells, so a row expiring exactly on
        ' either bound is kept.
        If Not Date.TryParseExact(MaskedTextBox1.Text, "dd/MM/yyyy", Nothing, Globalization.DateTimeStyles.None, Dal) Then
            Dal = Date.MinValue
        End If
        If Not Date.TryParseExact(MaskedTextBox2.Text, "dd/MM/yyyy", Nothing, Globalization.DateTimeStyles.None, Al) Then
            Al = Date.MaxValue
        End If

        ' Each row's visibility is recomputed from scratch, so a row hidden by an earlier search
        ' reappears if it passes the new one.
        For Each Riga As DataGridViewRow In DataGridView1.Rows
            If ComboBox1.SelectedIndex = 2 Then
                ' An empty vehicle type shows every row; otherwise column 3 must equal the picked
                ' text exactly, case included.
                Riga.Visible = ComboBox2.Text = "" Or Riga.Cells(3).Value = ComboBox2.Text
            ElseIf ComboBox1.SelectedIndex = 4 Then
                ' Each expiry cell must hold a dd/MM/yyyy date, as Load writes them, or ParseExact
                ' throws and the search stops partway through the rows.
                Dim Scadenza As Date = Date.ParseExact(Riga.Cells(6).Value, "dd/MM/yyyy", Nothing)
                Riga.Visible = Scadenza >= Dal And Scadenza <= Al
            Else
                ' Surname (also with no selection), name or plate: the column begins with the text.
                Dim Colonna As Integer = 0
                If ComboBox1.SelectedIndex = 1 Then
                    Colonna = 1
                ElseIf ComboBox1.SelectedIndex = 3 Then
                    Colonna = 4
                End If
                ' An empty text box matches every row, since any string starts with the empty
                ' string; otherwise the cell must begin with the typed letters, in any case.
                Riga.Visible = Riga.Cells(Colonna).Value.StartsWith(TextBox1.Text, StringComparison.CurrentCultureIgnoreCase)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Column positions set here are what other handlers rely on: the filter reads columns 0, 1, 3,
    ''' 4 and 6, and the double-click copies all seven to Form1. Clearing rows first keeps a
    ''' repeated load from duplicating the samples.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Clear()
        DataGridView1.ColumnCount = 7

        DataGridView1.Columns(0).HeaderText = "Cognome/Ragione Sociale"
        DataGridView1.Columns(1).HeaderText = "Nome"
        DataGridView1.Columns(2).HeaderText = "Codice Fiscale"
        DataGridView1.Columns(3).HeaderText = "Tipo Veicolo"
        DataGridView1.Columns(4).HeaderText = "Targa"
        DataGridView1.Columns(5).HeaderText = "Data Immatricolazione"
        DataGridView1.Columns(6).HeaderText = "Scadenza Assicurazione"

        ' Dates are stored as dd/MM/yyyy text, the format both Button1 and Form1's masked boxes
        ' expect.
        DataGridView1.Rows.Add("Verdi", "Paolo", "VRDPLA65L05H703J", "Automobile", "JJ000HK", "01/03/1999", "10/01/2024")
        DataGridView1.Rows.Add("Neri", "Giulia", "NREGLI83C50H703Z", "Moto", "RR100JJ", "07/05/2021", "30/07/2024")
    End Sub

    ''' <summary>
    ''' Works on the current row rather than the event's row index, and rebuilds the birth date from
    ''' the fiscal code in column 2: characters 6 and 7 give the year, 8 the month letter, 9 and 10
    ''' the day, with women's first day digit raised by 4.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Surname and name are copied before the code is checked, so Form1 receives them even when
        ' the message box rejects the row.
        Form1.TextBox1.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(0).Value
        Form1.TextBox2.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value

        Dim CF As String = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value
        Dim Msg As String
        Dim Giorno As String
        Dim Mese As String
        Dim Anno As String
        Dim Sesso As String

        ' Any length other than 16 skips all decoding and reports only the length error.
        If CF.Length = 16 Then
            ' Chars is zero-based, so index 8 is the ninth character; the twelve letters map to
            ' months in order, and any other letter leaves Mese unset and starts the message.
            If CF.Chars(8) = "A" Then
                Mese = "01"
            ElseIf CF.Chars(8) = "B" Then
                Mese = "02"
            ElseIf CF.Chars(8) = "C" Then
                Mese = "03"
            ElseIf CF.Chars(8) = "D" Then
                Mese = "04"
            ElseIf CF.Chars(8) = "E" Then
                Mese = "05"
            ElseIf CF.Chars(8) = "H" Then
                Mese = "06"
            ElseIf CF.Chars(8) = "L" Then
                Mese = "07"
            ElseIf CF.Chars(8) = "M" Then
                Mese = "08"
            ElseIf CF.Chars(8) = "P" Then
                Mese = "09"
            ElseIf CF.Chars(8) = "R" Then
                Mese = "10"
            ElseIf CF.Chars(8) = "S" Then
                Mese = "11"
            ElseIf CF.Chars(8) = "T" Then
                Mese = "12"
            Else
                Msg = "Mese non definibile!"
            End If

            ' A first day digit of 4 to 7 marks a woman and is lowered by 4: digits 6 and 5 at
            ' positions 9 and 10 give sex F and day 25, while 2 and 5 give sex M and the same day.
            If CF.Chars(9) = "4" Or CF.Chars(9) = "5" Or CF.Chars(9) = "6" Or CF.Chars(9) = "7" Then
                Sesso = "F"
                If CF.Chars(9) = "4" Then
                    Giorno = "0"
                End If
                If CF.Chars(9) = "5" Then
                    Giorno = "1"
                End If
                If CF.Chars(9) = "6" Then
                    Giorno = "2"
                End If
                If CF.Chars(9) = "7" Then
                    Giorno = "3"
                End If
            ElseIf CF.Chars(9) = "0" Or CF.Chars(9) = "1" Or CF.Chars(9) = "2" Or CF.Chars(9) = "3" Then
                Sesso = "M"
                Giorno = CF.Chars(9)
            Else
                ' With an unknown digit Giorno also stays unset, so the day error below is
                ' appended as well.
                Msg = Msg & vbCr & "Sesso non definibile!"
            End If

            ' The second day digit is taken as it stands, without a range check.
            If Giorno <> "" Then
                Giorno = Giorno & CF.Chars(10)
            Else
                Msg = Msg & vbCr & "Giorno non definibile!"
            End If

            ' A year pair starting 0 to 2 is read as the 2000s, any other as the 1900s: 21 becomes
            ' 2021 and 65 becomes 1965.
            If CF.Chars(6) = "0" Or CF.Chars(6) = "1" Or CF.Chars(6) = "2" Then
                Anno = "20" & CF.Chars(6) & CF.Chars(7)
            Else
                Anno = "19" & CF.Chars(6) & CF.Chars(7)
            End If
        Else
            Msg = "Codice Fiscale errato! Numero caratteri non valido!"
        End If

        ' Msg is assigned only on an error, so when nothing failed it is still unset, compares
        ' equal to the empty string and the row is accepted; on error this form stays open for
        ' another choice.
        If Msg <> "" Then
            MsgBox(Msg, vbExclamation, "Insurance Quote")
        Else
            With Form1
                .MaskedTextBox2.Text = CF
                ' Builds the birth date in the same dd/MM/yyyy order as the grid's date columns.
                .MaskedTextBox1.Text = Giorno & "/" & Mese & "/" & Anno
                .TextBox4.Text = Sesso
                .TextBox5.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(3).Value
                .TextBox3.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(4).Value
                .MaskedTextBox3.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(5).Value
                .MaskedTextBox4.Text = DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Value

                Dim Costo As Double
                Dim Importo As Double
                ' Coverages are chosen by row position: indexes 0 and 1 have fixed sample sets,
                ' and any other row fills only the personal and vehicle fields, leaving Form1's
                ' grids as they were.
                If DataGridView1.CurrentRow.Index = 0 Then
                    .TextBox6.Text = "€ 350,00"

                    .DataGridView1.Rows.Clear()
                    Costo = 3500000
                    Importo = 0
                    ' The custom format groups thousands and forces two decimals, with separators
                    ' from the current culture: 3500000 shows as € 3.500.000,00 under a culture
                    ' using dots for thousands and commas for decimals.
                    .DataGridView1.Rows.Add("Responsabilità Civile", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    Costo = 1500000
                    Importo = 500.5
                    .DataGridView1.Rows.Add("Infortuni del Conducente", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    .DataGridView1.Enabled = True

                    .DataGridView2.Rows.Clear()
                    Costo = 1500000
                    Importo = 300
                    .DataGridView2.Rows.Add("Responsabilità Civile", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    Costo = 500000
                    Importo = 0
                    .DataGridView2.Rows.Add("Infortuni del Conducente", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    Costo = 5000000
                    Importo = 700.78
                    .DataGridView2.Rows.Add("Tutela Legale", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    .DataGridView2.Enabled = True
                    ' Allowing new rows gives the user an empty row in which to add coverages
                    ' beneath the samples.
                    .DataGridView2.AllowUserToAddRows = True

                    .DataGridView3.Rows.Clear()
                    Costo = 300.5
                    ' DataGridView3 gets two cells per row, a name and one price, unlike the
                    ' three-cell coverage grids above.
                    .DataGridView3.Rows.Add("Compagnia1", Costo.ToString("€ ###,###,##0.00"))
                    Costo = 450.95
                    .DataGridView3.Rows.Add("Compagnia2", Costo.ToString("€ ###,###,##0.00"))
                    Costo = 230.15
                    .DataGridView3.Rows.Add("Compagnia3", Costo.ToString("€ ###,###,##0.00"))
                    .DataGridView3.Enabled = True
                    .DataGridView3.AllowUserToAddRows = True

                ElseIf DataGridView1.CurrentRow.Index = 1 Then
                    .TextBox6.Text = "€ 850,00"

                    .DataGridView1.Rows.Clear()
                    Costo = 7300000
                    Importo = 1500.7
                    .DataGridView1.Rows.Add("Responsabilità Civile", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    Costo = 300000
                    Importo = 100
                    .DataGridView1.Rows.Add("Infortuni del Conducente", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))

                    .DataGridView2.Rows.Clear()
                    Costo = 1500000
                    Importo = 300
                    .DataGridView2.Rows.Add("Responsabilità Civile", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    Costo = 50000
                    Importo = 2000
                    .DataGridView2.Rows.Add("Furto & Incendio", Costo.ToString("€ ###,###,##0.00"), Importo.ToString("€ ###,###,##0.00"))
                    .DataGridView2.Enabled = True
                    .DataGridView2.AllowUserToAddRows = True

                    .DataGridView3.Rows.Clear()
                    Costo = 730.1
                    .DataGridView3.Rows.Add("Compagnia1", Costo.ToString("€ ###,###,##0.00"))
                    Costo = 950
                    .DataGridView3.Rows.Add("Compagnia2", Costo.ToString("€ ###,###,##0.00"))
                    Costo = 1750.18
                    .DataGridView3.Rows.Add("Compagnia3", Costo.ToString("€ ###,###,##0.00"))
                    .DataGridView3.Enabled = True
                    .DataGridView3.AllowUserToAddRows = True
                End If
            End With
            ' Closes only on success, after Form1 holds all the copied and derived values.
            Me.Close()
        End If
    End Sub
End Class
