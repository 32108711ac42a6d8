<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Label1 = New Label()
        Label2 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Label5 = New Label()
        Label6 = New Label()
        Label7 = New Label()
        Label8 = New Label()
        Label9 = New Label()
        Label10 = New Label()
        Label11 = New Label()
        Label12 = New Label()
        Label13 = New Label()
        TextBox1 = New TextBox()
        TextBox2 = New TextBox()
        MaskedTextBox2 = New MaskedTextBox()
        MaskedTextBox1 = New MaskedTextBox()
        TextBox4 = New TextBox()
        TextBox5 = New TextBox()
        TextBox3 = New TextBox()
        MaskedTextBox3 = New MaskedTextBox()
        MaskedTextBox4 = New MaskedTextBox()
        TextBox6 = New TextBox()
        DataGridView1 = New DataGridView()
        Column1 = New DataGridViewTextBoxColumn()
        Column2 = New DataGridViewTextBoxColumn()
        Column3 = New DataGridViewTextBoxColumn()
        DataGridView2 = New DataGridView()
        Column4 = New DataGridViewTextBoxColumn()
        Column5 = New DataGridViewTextBoxColumn()
        Column6 = New DataGridViewTextBoxColumn()
        DataGridView3 = New DataGridView()
        Column7 = New DataGridViewTextBoxColumn()
        Column8 = New DataGridViewTextBoxColumn()
        Button1 = New Button()
        Button2 = New Button()
        CType(DataGridView1, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGridView2, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGridView3, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(29, 25)
        Label1.Name = "Label1"
        Label1.TabIndex = 0
        Label1.Text = "Cognome/Ragione Sociale:"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(29, 54)
        Label2.Name = "Label2"
        Label2.TabIndex = 1
        Label2.Text = "Nome:"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(29, 83)
        Label3.Name = "Label3"
        Label3.TabIndex = 2
        Label3.Text = "Codice Fiscale:"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(29, 112)
        Label4.Name = "Label4"
        Label4.TabIndex = 3
        Label4.Text = "Data di Nascita:"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(29, 141)
        Label5.Name = "Label5"
        Label5.TabIndex = 4
        Label5.Text = "Sesso:"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(420, 25)
        Label6.Name = "Label6"
        Label6.TabIndex = 5
        Label6.Text = "Tipo Veicolo:"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Point(420, 54)
        Label7.Name = "Label7"
        Label7.TabIndex = 6
        Label7.Text = "Targa:"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(420, 83)
        Label8.Name = "Label8"
        Label8.TabIndex = 7
        Label8.Text = "Data Immatricolazione:"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Location = New Point(420, 112)
        Label9.Name = "Label9"
        Label9.TabIndex = 8
        Label9.Text = "Scadenza Assicurazione:"
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Location = New Point(420, 141)
        Label10.Name = "Label10"
        Label10.TabIndex = 9
        Label10.Text = "Premio Attuale:"
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Location = New Point(29, 222)
        Label11.Name = "Label11"
        Label11.TabIndex = 10
        Label11.Text = "Garanzie Attuali:"
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Location = New Point(29, 355)
        Label12.Name = "Label12"
        Label12.TabIndex = 11
        Label12.Text = "Garanzie Richieste:"
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.Location = New Point(29, 516)
        Label13.Name = "Label13"
        Label13.TabIndex = 12
        Label13.Text = "Preventivi delle Compagnie:"
        ' 
        ' TextBox1
        ' 
        TextBox1.Location = New Point(200, 22)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(180, 23)
        TextBox1.TabIndex = 13
        ' 
        ' TextBox2
        ' 
        TextBox2.Location = New Point(200, 51)
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New Size(180, 23)
        TextBox2.TabIndex = 14
        ' 
        ' MaskedTextBox2
        ' 
        MaskedTextBox2.Location = New Point(200, 80)
        MaskedTextBox2.Name = "MaskedTextBox2"
        MaskedTextBox2.Size = New Size(180, 23)
        MaskedTextBox2.TabIndex = 15
        ' 
        ' MaskedTextBox1
        ' 
        MaskedTextBox1.Location = New Point(200, 109)
        MaskedTextBox1.Mask = "00/00/0000"
        MaskedTextBox1.Name = "MaskedTextBox1"
        MaskedTextBox1.Size = New Size(180, 23)
        MaskedTextBox1.TabIndex = 16
        MaskedTextBox1.ValidatingType = GetType(Date)
        ' 
        ' TextBox4
        ' 
        TextBox4.Location = New Point(200, 138)
        TextBox4.Name = "TextBox4"
        TextBox4.Size = New Size(180, 23)
        TextBox4.TabIndex = 17
        ' 
        ' TextBox5
        ' 
        TextBox5.Location = New Point(590, 22)
        TextBox5.Name = "TextBox5"
        TextBox5.Size = New Size(180, 23)
        TextBox5.TabIndex = 18
        ' 
        ' TextBox3
        ' 
        TextBox3.Location = New Point(590, 51)
        TextBox3.Name = "TextBox3"
        TextBox3.Size = New Size(180, 23)
        TextBox3.TabIndex = 19
        ' 
        ' MaskedTextBox3
        ' 
        MaskedTextBox3.Location = New Point(590, 80)
        MaskedTextBox3.Mask = "00/00/0000"
        MaskedTextBox3.Name = "MaskedTextBox3"
        MaskedTextBox3.Size = New Size(180, 23)
        MaskedTextBox3.TabIndex = 20
        MaskedTextBox3.ValidatingType = GetType(Date)
        ' 
        ' MaskedTextBox4
        ' 
        MaskedTextBox4.Location = New Point(590, 109)
        MaskedTextBox4.Mask = "00/00/0000"
        MaskedTextBox4.Name = "MaskedTextBox4"
        MaskedTextBox4.Size = New Size(180, 23)
        MaskedTextBox4.TabIndex = 21
        MaskedTextBox4.ValidatingType = GetType(Date)
        ' 
        ' TextBox6
        ' 
        TextBox6.Location = New Point(590, 138)
        TextBox6.Name = "TextBox6"
        TextBox6.Size = New Size(180, 23)
        TextBox6.TabIndex = 22
        ' 
        ' DataGridView1
        ' 
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView1.Columns.AddRange(New DataGridViewColumn() {Column1, Column2, Column3})
        DataGridView1.Enabled = False
        DataGridView1.Location = New Point(29, 243)
        DataGridView1.Name = "DataGridView1"
        DataGridView1.RowTemplate.Height = 25
        DataGridView1.Size = New Size(741, 100)
        DataGridView1.TabIndex = 23
        ' 
        ' Column1
        ' 
        Column1.HeaderText = "Garanzia"
        Column1.Name = "Column1"
        ' 
        ' Column2
        ' 
        Column2.HeaderText = "Massimale"
        Column2.Name = "Column2"
        ' 
        ' Column3
        ' 
        Column3.HeaderText = "Franchigia"
        Column3.Name = "Column3"
        ' 
        ' DataGridView2
        ' 
        DataGridView2.AllowUserToAddRows = False
        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView2.Columns.AddRange(New DataGridViewColumn() {Column4, Column5, Column6})
        DataGridView2.Enabled = False
        DataGridView2.Location = New Point(29, 376)
        DataGridView2.Name = "DataGridView2"
        DataGridView2.RowTemplate.Height = 25
        DataGridView2.Size = New Size(741, 128)
        DataGridView2.TabIndex = 24
        ' 
        ' Column4
        ' 
        Column4.HeaderText = "Garanzia"
        Column4.Name = "Column4"
        ' 
        ' Column5
        ' 
        Column5.HeaderText = "Massimale"
        Column5.Name = "Column5"
        ' 
        ' Column6
        ' 
        Column6.HeaderText = "Franchigia"
        Column6.Name = "Column6"
        ' 
        ' DataGridView3
        ' 
        DataGridView3.AllowUserToAddRows = False
        DataGridView3.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView3.Columns.AddRange(New DataGridViewColumn() {Column7, Column8})
        DataGridView3.Enabled = False
        DataGridView3.Location = New Point(29, 539)
        DataGridView3.Name = "DataGridView3"
        DataGridView3.RowTemplate.Height = 25
        DataGridView3.Size = New Size(741, 128)
        DataGridView3.TabIndex = 25
        ' 
        ' Column7
        ' 
        Column7.HeaderText = "Compagnia"
        Column7.Name = "Column7"
        ' 
        ' Column8
        ' 
        Column8.HeaderText = "Premio"
        Column8.Name = "Column8"
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(29, 177)
        Button1.Name = "Button1"
        Button1.Size = New Size(150, 30)
        Button1.TabIndex = 26
        Button1.Text = "Ricerca Assicurato"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(185, 177)
        Button2.Name = "Button2"
        Button2.Size = New Size(150, 30)
        Button2.TabIndex = 27
        Button2.Text = "Stampa Preventivo"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(800, 690)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(DataGridView3)
        Controls.Add(DataGridView2)
        Controls.Add(DataGridView1)
        Controls.Add(TextBox6)
        Controls.Add(MaskedTextBox4)
        Controls.Add(MaskedTextBox3)
        Controls.Add(TextBox3)
        Controls.Add(TextBox5)
        Controls.Add(TextBox4)
        Controls.Add(MaskedTextBox1)
        Controls.Add(MaskedTextBox2)
        Controls.Add(TextBox2)
        Controls.Add(TextBox1)
        Controls.Add(Label13)
        Controls.Add(Label12)
        Controls.Add(Label11)
        Controls.Add(Label10)
        Controls.Add(Label9)
        Controls.Add(Label8)
        Controls.Add(Label7)
        Controls.Add(Label6)
        Controls.Add(Label5)
        Controls.Add(Label4)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Name = "Form1"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Insurance Quote"
        CType(DataGridView1, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGridView2, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGridView3, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents MaskedTextBox2 As MaskedTextBox
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents MaskedTextBox3 As MaskedTextBox
    Friend WithEvents MaskedTextBox4 As MaskedTextBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
