<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Label1 = New Label()
        TextBox1 = New TextBox()
        ComboBox1 = New ComboBox()
        MaskedTextBox1 = New MaskedTextBox()
        MaskedTextBox2 = New MaskedTextBox()
        Label2 = New Label()
        Label3 = New Label()
        ComboBox2 = New ComboBox()
        Label4 = New Label()
        Button1 = New Button()
        DataGridView1 = New DataGridView()
        Column1 = New DataGridViewTextBoxColumn()
        CType(DataGridView1, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Drawing.Font("Segoe UI", 11.25F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
        Label1.Location = New Point(29, 22)
        Label1.Name = "Label1"
        Label1.Size = New Size(91, 20)
        Label1.TabIndex = 0
        Label1.Text = "Ricerca per:"
        ' 
        ' TextBox1
        ' 
        TextBox1.Location = New Point(326, 22)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(279, 23)
        TextBox1.TabIndex = 1
        TextBox1.Visible = False
        ' 
        ' ComboBox1
        ' 
        ComboBox1.FormattingEnabled = True
        ComboBox1.Items.AddRange(New Object() {"Cognome/Ragione Sociale", "Nome", "Tipo Veicolo", "Numero Targa", "Scadenza Assicurazione"})
        ComboBox1.Location = New Point(121, 22)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(199, 23)
        ComboBox1.TabIndex = 0
        ComboBox1.Text = "Cognome/Ragione Sociale"
        ' 
        ' MaskedTextBox1
        ' 
        MaskedTextBox1.Location = New Point(361, 22)
        MaskedTextBox1.Mask = "00/00/0000"
        MaskedTextBox1.Name = "MaskedTextBox1"
        MaskedTextBox1.Size = New Size(100, 23)
        MaskedTextBox1.TabIndex = 2
        MaskedTextBox1.ValidatingType = GetType(Date)
        MaskedTextBox1.Visible = False
        ' 
        ' MaskedTextBox2
        ' 
        MaskedTextBox2.Location = New Point(505, 22)
        MaskedTextBox2.Mask = "00/00/0000"
        MaskedTextBox2.Name = "MaskedTextBox2"
        MaskedTextBox2.Size = New Size(100, 23)
        MaskedTextBox2.TabIndex = 3
        MaskedTextBox2.ValidatingType = GetType(Date)
        MaskedTextBox2.Visible = False
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Drawing.Font("Segoe UI", 11.25F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
        Label2.Location = New Point(323, 25)
        Label2.Name = "Label2"
        Label2.Size = New Size(36, 20)
        Label2.TabIndex = 4
        Label2.Text = "Dal:"
        Label2.Visible = False
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Drawing.Font("Segoe UI", 11.25F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
        Label3.Location = New Point(470, 25)
        Label3.Name = "Label3"
        Label3.Size = New Size(32, 20)
        Label3.TabIndex = 5
        Label3.Text = "AL:"
        Label3.Visible = False
        ' 
        ' ComboBox2
        ' 
        ComboBox2.FormattingEnabled = True
        ComboBox2.Items.AddRange(New Object() {"Automobile", "Moto", "Camper", "Camion", "Veicolo Speciale"})
        ComboBox2.Location = New Point(426, 22)
        ComboBox2.Name = "ComboBox2"
        ComboBox2.Size = New Size(179, 23)
        ComboBox2.TabIndex = 6
        ComboBox2.Visible = False
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Drawing.Font("Segoe UI", 11.25F, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
        Label4.Location = New Point(322, 25)
        Label4.Name = "Label4"
        Label4.Size = New Size(98, 20)
        Label4.TabIndex = 7
        Label4.Text = "Tipo Veicolo:"
        Label4.Visible = False
        ' 
        ' Button1
        ' 
        Button1.Image = CType(resources.GetObject("Button1.Image"), Drawing.Image)
        Button1.Location = New Point(627, 11)
        Button1.Name = "Button1"
        Button1.Size = New Size(46, 42)
        Button1.TabIndex = 8
        Button1.UseVisualStyleBackColor = True
        ' 
        ' DataGridView1
        ' 
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView1.Columns.AddRange(New DataGridViewColumn() {Column1})
        DataGridView1.Location = New Point(29, 79)
        DataGridView1.MultiSelect = False
        DataGridView1.Name = "DataGridView1"
        DataGridView1.ReadOnly = True
        DataGridView1.RowTemplate.Height = 25
        DataGridView1.Size = New Size(704, 328)
        DataGridView1.TabIndex = 9
        ' 
        ' Column1
        ' 
        Column1.HeaderText = "Column1"
        Column1.Name = "Column1"
        Column1.ReadOnly = True
        ' 
        ' Form2
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(762, 450)
        Controls.Add(DataGridView1)
        Controls.Add(Button1)
        Controls.Add(Label4)
        Controls.Add(ComboBox2)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(MaskedTextBox2)
        Controls.Add(MaskedTextBox1)
        Controls.Add(ComboBox1)
        Controls.Add(TextBox1)
        Controls.Add(Label1)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Name = "Form2"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Ricerca Assicurati"
        CType(DataGridView1, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents MaskedTextBox1 As MaskedTextBox
    Friend WithEvents MaskedTextBox2 As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
End Class
