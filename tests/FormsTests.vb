' Forms share Mono's font code, which crashed the test host when tests ran in parallel.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs, run through the forms' default instances as the program joins them: Form2 fills
''' Form1 and Form3 reads it.
''' </summary>
Public Class FormsTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the project's default form instances; setting a member to Nothing, as Dispose does,
    ''' disposes that form, and the next read creates a fresh one.
    ''' </summary>
    Private ReadOnly Forms As My.MyProject.MyForms = My.MyProject.Forms

    Public Sub New()
        ' The expected texts below use Italian number and date formats, so the thread's culture is
        ' set before any form is created.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        ' Form1 must already be showing, because Form2's picks fill it and its buttons open Form2
        ' and Form3.
        Forms.Form1.Show()
    End Sub

    ''' <summary>
    ''' xUnit builds and disposes this class once per test, so resetting all three default instances
    ''' gives each test new forms and no leftover grid edits or searches.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.Form3 = Nothing
        Forms.Form2 = Nothing
        Forms.Form1 = Nothing
    End Sub

    ' Double-clicks a row of Form2's grid, raising the event that Form2 handles.
    Private Sub DoubleClickRow(Row As Integer)
        Dim Grid As DataGridView = Forms.Form2.DataGridView1
        ' Setting the current cell first makes the grid's current row match the clicked row, as a
        ' real double-click would.
        Grid.CurrentCell = Grid.Rows(Row).Cells(0)
        ' OnCellDoubleClick is protected, so reflection raises CellDoubleClick directly without
        ' any mouse input.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Grid, {New DataGridViewCellEventArgs(0, Row)})
    End Sub

    ' Closes every message box the action opens, and returns their titles.
    Private Function ClosingMessages(Action As Action) As List(Of String)
        Dim Titles As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread, and a modal message box runs its own
        ' message loop, so the ticks still arrive while Action is blocked inside the box.
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        ' Any open form that is none of the three program forms is
                                        ' taken as a message box; its title is recorded before it
                                        ' is closed.
                                        If Not TypeOf Open Is Form1 AndAlso Not TypeOf Open Is Form2 AndAlso Not TypeOf Open Is Form3 Then
                                            Titles.Add(Open.Text)
                                            Open.Close()
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        ' The action runs on the calling thread; if it opens no box, the returned list is empty.
        Action()
        Closer.Dispose()
        Return Titles
    End Function

    ' Opens the letter's preview with Form3's Button1, presses the preview's print button, and
    ' returns the text of the PDF that CUPS's PDF printer writes to $HOME/PDF.
    Private Function PrintedLetter() As String
        Dim Folder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        IO.Directory.CreateDirectory(Folder)
        ' Snapshot of existing files, so that only PDFs written by this print are read.
        Dim Before As String() = IO.Directory.GetFiles(Folder)
        Dim Preview As PrintPreviewDialog = Forms.Form3.PrintPreviewDialog1
        ' Shown is raised only the first time a form shows, so a timer waits for the dialog.
        Dim Presser As New Timer With {.Interval = 100}
        AddHandler Presser.Tick, Sub()
                                     If Preview.Visible Then
                                         Presser.Stop()
                                         ' Single throws unless the preview holds exactly one
                                         ' ToolBar.
                                         Dim Bar As ToolBar = Preview.Controls.OfType(Of ToolBar).Single()
                                         ' OnButtonClick is protected; raising it with the first
                                         ' toolbar button triggers the preview's print.
                                         GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                             Invoke(Bar, {New ToolBarButtonClickEventArgs(Bar.Buttons(0))})
                                         ' The preview is closed right after printing so the test
                                         ' does not leave it open.
                                         Preview.Close()
                                     End If
                                 End Sub
        Presser.Start()
        Forms.Form3.Button1.PerformClick()
        Presser.Dispose()
        ' CUPS writes the PDF asynchronously, so the folder is polled every half second for up to
        ' a minute.
        Dim Deadline As Date = Now.AddSeconds(60)
        Do While Now < Deadline
            Threading.Thread.Sleep(500)
            ' New files are re-read on every round, so a PDF still being written, which fails
            ' pdftotext or lacks the heading, is tried again later.
            For Each Pdf In IO.Directory.GetFiles(Folder).Except(Before)
                ' With "-" as its output file, pdftotext writes the text to standard output.
                Dim Reader As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                ' Standard output is read to the end before WaitForExit, so a full pipe cannot
                ' block both processes.
                Dim Content As String = Reader.StandardOutput.ReadToEnd()
                Reader.WaitForExit()
                ' Undoes the ligatures that some fonts print, such as "ﬁ" for "fi".
                If Reader.ExitCode = 0 AndAlso Content.Contains("Facsimile Preventivo") Then Return Content.Normalize(Text.NormalizationForm.FormKC)
            Next
        Loop
        ' Reached only if no new PDF with the heading appeared within the deadline.
        Throw New TimeoutException("No letter in " & Folder)
    End Function

    ' Opens Form3 with Form1's print button after picking a row in Form2.
    Private Sub OpenPrintWindow(Row As Integer)
        ' Show rather than Button1's ShowDialog keeps Form2 modeless, so the test can go on
        ' driving it.
        Forms.Form2.Show()
        DoubleClickRow(Row)
        Forms.Form1.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub SearchButtonOpensForm2OverForm1WithTheCustomers()
        Dim Owner As Form = Nothing
        Dim Columns, Rows As Integer
        ' Shown runs inside ShowDialog's modal loop; the handler records Form2's state and closes
        ' it so that PerformClick returns.
        AddHandler Forms.Form2.Shown, Sub()
                                          Owner = Forms.Form2.Owner
                                          Columns = Forms.Form2.DataGridView1.ColumnCount
                                          Rows = Forms.Form2.DataGridView1.RowCount
                                          Forms.Form2.Close()
                                      End Sub
        Forms.Form1.Button1.PerformClick()
        Assert.Same(Forms.Form1, Owner)
        Assert.Equal(7, Columns)
        Assert.Equal(2, Rows)
    End Sub

    <Fact>
    Public Sub SearchFieldShowsItsInput()
        Forms.Form2.Show()
        With Forms.Form2
            ' Each search field index shows its own input controls; index 4 shows the two masked
            ' boxes of a range.
            .ComboBox1.SelectedIndex = 2
            Assert.Equal({False, True, True, False, False}, {.TextBox1.Visible, .Label4.Visible, .ComboBox2.Visible, .Label2.Visible, .MaskedTextBox1.Visible})
            .ComboBox1.SelectedIndex = 4
            Assert.Equal({False, False, False, True, True, True, True}, {.TextBox1.Visible, .Label4.Visible, .ComboBox2.Visible, .Label2.Visible, .MaskedTextBox1.Visible, .Label3.Visible, .MaskedTextBox2.Visible})
            .ComboBox1.SelectedIndex = 3
            Assert.Equal({True, False, False}, {.TextBox1.Visible, .ComboBox2.Visible, .MaskedTextBox1.Visible})
        End With
    End Sub

    <Fact>
    Public Sub SearchKeepsTheMatchingRowsVisible()
        Forms.Form2.Show()
        With Forms.Form2
            ' Re-reads every row's visibility at each call.
            Dim Visible = Function() .DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Visible).ToArray()
            .ComboBox1.SelectedIndex = 0
            ' Row 0's surname is Verdi, so the lower-case "ver" must match regardless of case.
            .TextBox1.Text = "ver"
            .Button1.PerformClick()
            Assert.Equal({True, False}, Visible())
            ' An empty search text shows all rows again.
            .TextBox1.Text = ""
            .Button1.PerformClick()
            Assert.Equal({True, True}, Visible())
            .ComboBox1.SelectedIndex = 2
            .ComboBox2.Text = "Moto"
            .Button1.PerformClick()
            Assert.Equal({False, True}, Visible())
            .ComboBox1.SelectedIndex = 4
            .MaskedTextBox1.Text = "01/01/2024"
            .MaskedTextBox2.Text = "31/03/2024"
            .Button1.PerformClick()
            Assert.Equal({True, False}, Visible())
            ' With one end of the range cleared, the search is expected to leave the previous
            ' result in place.
            .MaskedTextBox1.Text = ""
            .Button1.PerformClick()
            Assert.Equal({True, False}, Visible())
        End With
    End Sub

    <Fact>
    Public Sub PickingACustomerFillsForm1AndClosesForm2()
        Forms.Form2.Show()
        DoubleClickRow(0)
        With Forms.Form1
            Assert.Equal({"Verdi", "Paolo", "VRDPLA65L05H703J", "05/07/1965", "M", "Automobile", "JJ000HK", "01/03/1999", "10/01/2024", "€ 350,00"},
                         {.TextBox1.Text, .TextBox2.Text, .MaskedTextBox2.Text, .MaskedTextBox1.Text, .TextBox4.Text, .TextBox5.Text, .TextBox3.Text, .MaskedTextBox3.Text, .MaskedTextBox4.Text, .TextBox6.Text})
            ' The requested coverages and the offers keep a new row for the user.
            Assert.Equal({2, 4, 4}, {.DataGridView1.RowCount, .DataGridView2.RowCount, .DataGridView3.RowCount})
            ' Grid values are compared as formatted strings, with Italian thousand and decimal
            ' separators.
            Assert.Equal("€ 3.500.000,00", .DataGridView1.Rows(0).Cells(1).Value)
            Assert.Equal("Tutela Legale", .DataGridView2.Rows(2).Cells(0).Value)
            Assert.Equal("€ 230,15", .DataGridView3.Rows(2).Cells(1).Value)
        End With
        ' Picking a customer hides Form2.
        Assert.False(Forms.Form2.Visible)

        ' After a search the row keeps its position, and so its sample coverages.
        Forms.Form2.Show()
        ' Filtering hides row 0 but does not remove it, so the Neri row stays at index 1 and still
        ' loads that row's sample coverages.
        Forms.Form2.ComboBox1.SelectedIndex = 2
        Forms.Form2.ComboBox2.Text = "Moto"
        Forms.Form2.Button1.PerformClick()
        DoubleClickRow(1)
        Assert.Equal({"Neri", "10/03/1983", "F", "RR100JJ", "€ 850,00"}, {Forms.Form1.TextBox1.Text, Forms.Form1.MaskedTextBox1.Text, Forms.Form1.TextBox4.Text, Forms.Form1.TextBox3.Text, Forms.Form1.TextBox6.Text})
        Assert.Equal("Furto & Incendio", Forms.Form1.DataGridView2.Rows(1).Cells(0).Value)
    End Sub

    <Fact>
    Public Sub UndecodableTaxCodeShowsTheMessageAndFillsNoDecodedField()
        Forms.Form2.Show()
        ' Each value is a variant of row 0's tax code that Form1 must refuse to decode.
        For Each Wrong In {"VRDPLA65L05H703", "VRDPLA65Z05H703J", "VRDPLA65L85H703J"}
            Forms.Form2.DataGridView1.Rows(0).Cells(2).Value = Wrong
            ' The message box is modal, so the double-click runs inside ClosingMessages, which
            ' closes it.
            Dim Messages = ClosingMessages(Sub() DoubleClickRow(0))
            Assert.Equal({"Insurance Quote"}, Messages)
            ' A refused code leaves every field derived from it empty.
            Assert.Equal({"", "", ""}, {Forms.Form1.MaskedTextBox2.Text, Forms.Form1.TextBox4.Text, Forms.Form1.TextBox5.Text})
            ' Form2 stays open so the user can pick again.
            Assert.True(Forms.Form2.Visible)
        Next
    End Sub
    <Fact>
    Public Sub PrintButtonOpensForm3NamingTheCustomerAndTaxCode()
        OpenPrintWindow(1)
        Assert.True(Forms.Form3.Visible)
        With Forms.Form3.RichTextBox1
            ' RichTextBox separates its lines with a bare line feed.
            Dim Lines As String() = .Text.Split(vbLf)
            Assert.Contains("Egr. Signor Neri Giulia , con codice fiscale NREGLI83C50H703Z", Lines)
            Dim Sizes As New List(Of Single)
            ' "Preventivo" also appears inside the "Facsimile Preventivo" heading, so the leading
            ' line feed finds the line that starts with it, and the size read is that of the
            ' line-feed character.
            For Each Block In {"Facsimile", "Intermediario", vbLf & "Preventivo", "Egr.", "---"}
                .Select(.Text.IndexOf(Block), 1)
                Sizes.Add(.SelectionFont.Size)
            Next
            Assert.Equal({16.0F, 11.0F, 14.0F, 10.0F, 10.0F}, Sizes)
        End With
    End Sub

    <Fact>
    Public Sub LetterPreviewsAsOnePage()
        OpenPrintWindow(0)
        ' PreviewPrintController renders pages in memory instead of sending them to a printer,
        ' giving one page info per printed page.
        Dim Preview As New Drawing.Printing.PreviewPrintController
        Forms.Form3.PrintDocument1.PrintController = Preview
        Forms.Form3.PrintDocument1.Print()
        Assert.Single(Preview.GetPreviewPageInfo())
    End Sub

    <Fact>
    Public Sub PreviewPrintButtonPrintsTheLetter()
        OpenPrintWindow(1)
        Dim Letter As String = PrintedLetter()
        ' Row 1 is a woman with a motorbike and more than one offer, so the letter uses "Signora",
        ' "moto" and the plural "Preventivi".
        For Each Part In {"Preventivi di Assicurazione", "Signora Neri Giulia, con codice fiscale NREGLI83C50H703Z, abbiamo provveduto a formulare", "sulla sua moto targata RR100JJ",
                          "Responsabilità Civile", "Furto & Incendio", "i seguenti preventivi:", "Compagnia3", "€ 1.750,18"}
            Assert.Contains(Part, Letter)
        Next
    End Sub

    <Fact>
    Public Sub LetterFitsItsMessageToTheInsurersTheUserLeft()
        OpenPrintWindow(0)
        With Forms.Form1.DataGridView3
            ' Index 2 is removed before index 1 so the earlier removal does not shift the later
            ' row.
            .Rows.RemoveAt(2)
            .Rows.RemoveAt(1)
            ' Renaming the remaining insurer checks that the letter reads the grid's current
            ' values, not the customer's sample data.
            .Rows(0).Cells(0).Value = "Compagnia9"
        End With
        Dim Letter As String = PrintedLetter()
        For Each Part In {"Preventivo di Assicurazione", "Signor Verdi Paolo", "sulla sua automobile targata JJ000HK", "Tutela Legale", "Solo una Compagnia", "Compagnia9"}
            Assert.Contains(Part, Letter)
        Next
        Assert.DoesNotContain("Compagnia2", Letter)

        ' Only the grid's row for new entries remains after this, so the letter must say no
        ' insurer made an offer.
        Forms.Form1.DataGridView3.Rows.RemoveAt(0)
        Assert.Contains("nessuna Compagnia di Assicurazione", PrintedLetter())
    End Sub
End Class
