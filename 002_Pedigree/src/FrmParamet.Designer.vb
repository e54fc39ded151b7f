<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmParamet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLicentieOK = New System.Windows.Forms.Button()
        Me.inpNationaalnummer = New NorteBex.InputDT()
        Me.grbTaal = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.inpLicentieEmailadres = New NorteBex.InputDT()
        Me.inpLicentieTelefoon = New NorteBex.InputDT()
        Me.inpLicentieadres = New NorteBex.InputDT()
        Me.inpLicentiecode = New NorteBex.InputDT()
        Me.inpLicentiegemeente = New NorteBex.InputDT()
        Me.inpLicentienaam = New NorteBex.InputDT()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmbboxkleurVrouwelijk = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cmbBoxkleurMannelijk = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmbLettertype = New System.Windows.Forms.ComboBox()
        Me.Dg2 = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DG1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.inpTekstonder08 = New NorteBex.InputDT()
        Me.inpTekstonder07 = New NorteBex.InputDT()
        Me.inpTekstonder06 = New NorteBex.InputDT()
        Me.inpTekstonder05 = New NorteBex.InputDT()
        Me.inpTekstonder04 = New NorteBex.InputDT()
        Me.inpTekstonder03 = New NorteBex.InputDT()
        Me.inpTekstonder02 = New NorteBex.InputDT()
        Me.inpTekstonder01 = New NorteBex.InputDT()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnWis5 = New System.Windows.Forms.Button()
        Me.btnOpen5 = New System.Windows.Forms.Button()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnWis4 = New System.Windows.Forms.Button()
        Me.btnOpen4 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnWis3 = New System.Windows.Forms.Button()
        Me.btnOpen3 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnWis2 = New System.Windows.Forms.Button()
        Me.btnOpen2 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnWis1 = New System.Windows.Forms.Button()
        Me.btnOpen1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnEinde = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grbTaal.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(16, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(568, 606)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(560, 578)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Licentie"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnLicentieOK)
        Me.Panel1.Controls.Add(Me.inpNationaalnummer)
        Me.Panel1.Controls.Add(Me.grbTaal)
        Me.Panel1.Controls.Add(Me.inpLicentieEmailadres)
        Me.Panel1.Controls.Add(Me.inpLicentieTelefoon)
        Me.Panel1.Controls.Add(Me.inpLicentieadres)
        Me.Panel1.Controls.Add(Me.inpLicentiecode)
        Me.Panel1.Controls.Add(Me.inpLicentiegemeente)
        Me.Panel1.Controls.Add(Me.inpLicentienaam)
        Me.Panel1.Location = New System.Drawing.Point(22, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(513, 369)
        Me.Panel1.TabIndex = 0
        '
        'btnLicentieOK
        '
        Me.btnLicentieOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLicentieOK.Location = New System.Drawing.Point(358, 216)
        Me.btnLicentieOK.Name = "btnLicentieOK"
        Me.btnLicentieOK.Size = New System.Drawing.Size(76, 25)
        Me.btnLicentieOK.TabIndex = 8
        Me.btnLicentieOK.Text = "Controle"
        Me.btnLicentieOK.UseVisualStyleBackColor = True
        '
        'inpNationaalnummer
        '
        Me.inpNationaalnummer.AutoReSize = True
        Me.inpNationaalnummer.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNationaalnummer.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpNationaalnummer.KeyEnterRaise = True
        Me.inpNationaalnummer.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpNationaalnummer.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNationaalnummer.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNationaalnummer.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpNationaalnummer.LabelNaam = "Nationaalnummer:"
        Me.inpNationaalnummer.Location = New System.Drawing.Point(14, 130)
        Me.inpNationaalnummer.Name = "inpNationaalnummer"
        Me.inpNationaalnummer.Size = New System.Drawing.Size(196, 26)
        Me.inpNationaalnummer.TabIndex = 4
        Me.inpNationaalnummer.Tekst = ""
        Me.inpNationaalnummer.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpNationaalnummer.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpNationaalnummer.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.Fixed3D
        Me.inpNationaalnummer.TekstEditColor = System.Drawing.Color.Black
        Me.inpNationaalnummer.TekstEnabled = True
        Me.inpNationaalnummer.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNationaalnummer.TekstForeColor = System.Drawing.Color.Black
        Me.inpNationaalnummer.TekstIngave = "L-"
        Me.inpNationaalnummer.TekstLengte = CType(9, Short)
        Me.inpNationaalnummer.TekstOverschrijven = True
        Me.inpNationaalnummer.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpNationaalnummer.TekstTestIngave = True
        '
        'grbTaal
        '
        Me.grbTaal.Controls.Add(Me.RadioButton3)
        Me.grbTaal.Controls.Add(Me.RadioButton2)
        Me.grbTaal.Controls.Add(Me.RadioButton1)
        Me.grbTaal.Location = New System.Drawing.Point(17, 258)
        Me.grbTaal.Name = "grbTaal"
        Me.grbTaal.Size = New System.Drawing.Size(208, 91)
        Me.grbTaal.TabIndex = 7
        Me.grbTaal.TabStop = False
        Me.grbTaal.Text = "Taal/Langue"
        '
        'RadioButton3
        '
        Me.RadioButton3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton3.Location = New System.Drawing.Point(19, 62)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(127, 21)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Anglais"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton2.Location = New System.Drawing.Point(19, 42)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(127, 21)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Français"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton1.Location = New System.Drawing.Point(19, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(127, 21)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Nederlands"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'inpLicentieEmailadres
        '
        Me.inpLicentieEmailadres.AutoReSize = True
        Me.inpLicentieEmailadres.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieEmailadres.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpLicentieEmailadres.KeyEnterRaise = True
        Me.inpLicentieEmailadres.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpLicentieEmailadres.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpLicentieEmailadres.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieEmailadres.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpLicentieEmailadres.LabelNaam = "Emailadres     :"
        Me.inpLicentieEmailadres.Location = New System.Drawing.Point(14, 162)
        Me.inpLicentieEmailadres.Name = "inpLicentieEmailadres"
        Me.inpLicentieEmailadres.Size = New System.Drawing.Size(421, 26)
        Me.inpLicentieEmailadres.TabIndex = 5
        Me.inpLicentieEmailadres.Tekst = ""
        Me.inpLicentieEmailadres.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpLicentieEmailadres.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpLicentieEmailadres.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.Fixed3D
        Me.inpLicentieEmailadres.TekstEditColor = System.Drawing.Color.Black
        Me.inpLicentieEmailadres.TekstEnabled = True
        Me.inpLicentieEmailadres.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieEmailadres.TekstForeColor = System.Drawing.Color.Black
        Me.inpLicentieEmailadres.TekstIngave = "A-"
        Me.inpLicentieEmailadres.TekstLengte = CType(40, Short)
        Me.inpLicentieEmailadres.TekstOverschrijven = True
        Me.inpLicentieEmailadres.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpLicentieEmailadres.TekstTestIngave = True
        '
        'inpLicentieTelefoon
        '
        Me.inpLicentieTelefoon.AutoReSize = True
        Me.inpLicentieTelefoon.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieTelefoon.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpLicentieTelefoon.KeyEnterRaise = True
        Me.inpLicentieTelefoon.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpLicentieTelefoon.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpLicentieTelefoon.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieTelefoon.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpLicentieTelefoon.LabelNaam = "Telefoon       :"
        Me.inpLicentieTelefoon.Location = New System.Drawing.Point(14, 102)
        Me.inpLicentieTelefoon.Name = "inpLicentieTelefoon"
        Me.inpLicentieTelefoon.Size = New System.Drawing.Size(276, 26)
        Me.inpLicentieTelefoon.TabIndex = 3
        Me.inpLicentieTelefoon.Tekst = ""
        Me.inpLicentieTelefoon.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpLicentieTelefoon.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpLicentieTelefoon.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.Fixed3D
        Me.inpLicentieTelefoon.TekstEditColor = System.Drawing.Color.Black
        Me.inpLicentieTelefoon.TekstEnabled = True
        Me.inpLicentieTelefoon.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieTelefoon.TekstForeColor = System.Drawing.Color.Black
        Me.inpLicentieTelefoon.TekstIngave = "1234567890 /.+"
        Me.inpLicentieTelefoon.TekstLengte = CType(20, Short)
        Me.inpLicentieTelefoon.TekstOverschrijven = True
        Me.inpLicentieTelefoon.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpLicentieTelefoon.TekstTestIngave = True
        '
        'inpLicentieadres
        '
        Me.inpLicentieadres.AutoReSize = True
        Me.inpLicentieadres.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieadres.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpLicentieadres.KeyEnterRaise = True
        Me.inpLicentieadres.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpLicentieadres.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpLicentieadres.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieadres.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpLicentieadres.LabelNaam = "Adres          :"
        Me.inpLicentieadres.Location = New System.Drawing.Point(14, 43)
        Me.inpLicentieadres.Name = "inpLicentieadres"
        Me.inpLicentieadres.Size = New System.Drawing.Size(349, 26)
        Me.inpLicentieadres.TabIndex = 1
        Me.inpLicentieadres.Tekst = ""
        Me.inpLicentieadres.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpLicentieadres.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpLicentieadres.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.Fixed3D
        Me.inpLicentieadres.TekstEditColor = System.Drawing.Color.Black
        Me.inpLicentieadres.TekstEnabled = True
        Me.inpLicentieadres.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentieadres.TekstForeColor = System.Drawing.Color.Black
        Me.inpLicentieadres.TekstIngave = "A-"
        Me.inpLicentieadres.TekstLengte = CType(30, Short)
        Me.inpLicentieadres.TekstOverschrijven = True
        Me.inpLicentieadres.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpLicentieadres.TekstTestIngave = True
        '
        'inpLicentiecode
        '
        Me.inpLicentiecode.AutoReSize = True
        Me.inpLicentiecode.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentiecode.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpLicentiecode.KeyEnterRaise = True
        Me.inpLicentiecode.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpLicentiecode.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpLicentiecode.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentiecode.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpLicentiecode.LabelNaam = "Licentiecode   :"
        Me.inpLicentiecode.Location = New System.Drawing.Point(14, 216)
        Me.inpLicentiecode.Name = "inpLicentiecode"
        Me.inpLicentiecode.Size = New System.Drawing.Size(276, 26)
        Me.inpLicentiecode.TabIndex = 6
        Me.inpLicentiecode.Tekst = ""
        Me.inpLicentiecode.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpLicentiecode.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpLicentiecode.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.Fixed3D
        Me.inpLicentiecode.TekstEditColor = System.Drawing.Color.Black
        Me.inpLicentiecode.TekstEnabled = True
        Me.inpLicentiecode.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentiecode.TekstForeColor = System.Drawing.Color.Black
        Me.inpLicentiecode.TekstIngave = "1234567890"
        Me.inpLicentiecode.TekstLengte = CType(20, Short)
        Me.inpLicentiecode.TekstOverschrijven = True
        Me.inpLicentiecode.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpLicentiecode.TekstTestIngave = True
        '
        'inpLicentiegemeente
        '
        Me.inpLicentiegemeente.AutoReSize = True
        Me.inpLicentiegemeente.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentiegemeente.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpLicentiegemeente.KeyEnterRaise = True
        Me.inpLicentiegemeente.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpLicentiegemeente.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpLicentiegemeente.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentiegemeente.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpLicentiegemeente.LabelNaam = "Gemeente       :"
        Me.inpLicentiegemeente.Location = New System.Drawing.Point(14, 72)
        Me.inpLicentiegemeente.Name = "inpLicentiegemeente"
        Me.inpLicentiegemeente.Size = New System.Drawing.Size(349, 26)
        Me.inpLicentiegemeente.TabIndex = 2
        Me.inpLicentiegemeente.Tekst = ""
        Me.inpLicentiegemeente.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpLicentiegemeente.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpLicentiegemeente.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.Fixed3D
        Me.inpLicentiegemeente.TekstEditColor = System.Drawing.Color.Black
        Me.inpLicentiegemeente.TekstEnabled = True
        Me.inpLicentiegemeente.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentiegemeente.TekstForeColor = System.Drawing.Color.Black
        Me.inpLicentiegemeente.TekstIngave = "A-"
        Me.inpLicentiegemeente.TekstLengte = CType(30, Short)
        Me.inpLicentiegemeente.TekstOverschrijven = True
        Me.inpLicentiegemeente.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpLicentiegemeente.TekstTestIngave = True
        '
        'inpLicentienaam
        '
        Me.inpLicentienaam.AutoReSize = True
        Me.inpLicentienaam.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentienaam.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpLicentienaam.KeyEnterRaise = True
        Me.inpLicentienaam.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpLicentienaam.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpLicentienaam.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentienaam.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpLicentienaam.LabelNaam = "Naam           :"
        Me.inpLicentienaam.Location = New System.Drawing.Point(14, 14)
        Me.inpLicentienaam.Name = "inpLicentienaam"
        Me.inpLicentienaam.Size = New System.Drawing.Size(421, 26)
        Me.inpLicentienaam.TabIndex = 0
        Me.inpLicentienaam.Tekst = ""
        Me.inpLicentienaam.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpLicentienaam.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpLicentienaam.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.Fixed3D
        Me.inpLicentienaam.TekstEditColor = System.Drawing.Color.Black
        Me.inpLicentienaam.TekstEnabled = True
        Me.inpLicentienaam.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLicentienaam.TekstForeColor = System.Drawing.Color.Black
        Me.inpLicentienaam.TekstIngave = "A-"
        Me.inpLicentienaam.TekstLengte = CType(40, Short)
        Me.inpLicentienaam.TekstOverschrijven = True
        Me.inpLicentienaam.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpLicentienaam.TekstTestIngave = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.Dg2)
        Me.TabPage2.Controls.Add(Me.DG1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(560, 578)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Parameters"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmbboxkleurVrouwelijk)
        Me.GroupBox8.Location = New System.Drawing.Point(16, 522)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(290, 47)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Boxkleur vrouwelijk"
        '
        'cmbboxkleurVrouwelijk
        '
        Me.cmbboxkleurVrouwelijk.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbboxkleurVrouwelijk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbboxkleurVrouwelijk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbboxkleurVrouwelijk.FormattingEnabled = True
        Me.cmbboxkleurVrouwelijk.Items.AddRange(New Object() {"Nothing"})
        Me.cmbboxkleurVrouwelijk.Location = New System.Drawing.Point(6, 17)
        Me.cmbboxkleurVrouwelijk.Name = "cmbboxkleurVrouwelijk"
        Me.cmbboxkleurVrouwelijk.Size = New System.Drawing.Size(267, 22)
        Me.cmbboxkleurVrouwelijk.Sorted = True
        Me.cmbboxkleurVrouwelijk.TabIndex = 2
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmbBoxkleurMannelijk)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 469)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(290, 47)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Boxkleur mannelijk"
        '
        'cmbBoxkleurMannelijk
        '
        Me.cmbBoxkleurMannelijk.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBoxkleurMannelijk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBoxkleurMannelijk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBoxkleurMannelijk.FormattingEnabled = True
        Me.cmbBoxkleurMannelijk.Items.AddRange(New Object() {"Nothing"})
        Me.cmbBoxkleurMannelijk.Location = New System.Drawing.Point(6, 17)
        Me.cmbBoxkleurMannelijk.Name = "cmbBoxkleurMannelijk"
        Me.cmbBoxkleurMannelijk.Size = New System.Drawing.Size(267, 22)
        Me.cmbBoxkleurMannelijk.Sorted = True
        Me.cmbBoxkleurMannelijk.TabIndex = 2
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmbLettertype)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 416)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(290, 47)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Lettertype"
        '
        'cmbLettertype
        '
        Me.cmbLettertype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLettertype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbLettertype.FormattingEnabled = True
        Me.cmbLettertype.Items.AddRange(New Object() {"Courier", "Courier bold", "Courier oblique", "Helvetica", "Helvetica bold", "Helvetica oblique", "Times ", "Times bold", "Times italic"})
        Me.cmbLettertype.Location = New System.Drawing.Point(7, 17)
        Me.cmbLettertype.Name = "cmbLettertype"
        Me.cmbLettertype.Size = New System.Drawing.Size(266, 23)
        Me.cmbLettertype.TabIndex = 2
        '
        'Dg2
        '
        Me.Dg2.AllowUserToAddRows = False
        Me.Dg2.AllowUserToDeleteRows = False
        Me.Dg2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.Dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dg2.ColumnHeadersVisible = False
        Me.Dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4})
        Me.Dg2.Location = New System.Drawing.Point(16, 210)
        Me.Dg2.Name = "Dg2"
        Me.Dg2.Size = New System.Drawing.Size(530, 200)
        Me.Dg2.TabIndex = 1
        '
        'Column3
        '
        Me.Column3.Frozen = True
        Me.Column3.HeaderText = "Column3"
        Me.Column3.MaxInputLength = 30
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column4
        '
        Me.Column4.Frozen = True
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'DG1
        '
        Me.DG1.AllowUserToAddRows = False
        Me.DG1.AllowUserToDeleteRows = False
        Me.DG1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG1.ColumnHeadersVisible = False
        Me.DG1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DG1.Location = New System.Drawing.Point(16, 13)
        Me.DG1.Name = "DG1"
        Me.DG1.Size = New System.Drawing.Size(530, 191)
        Me.DG1.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Column1"
        Me.Column1.MaxInputLength = 30
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.MaxInputLength = 3
        Me.Column2.Name = "Column2"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(560, 578)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Vrije tekst"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.inpTekstonder08)
        Me.Panel2.Controls.Add(Me.inpTekstonder07)
        Me.Panel2.Controls.Add(Me.inpTekstonder06)
        Me.Panel2.Controls.Add(Me.inpTekstonder05)
        Me.Panel2.Controls.Add(Me.inpTekstonder04)
        Me.Panel2.Controls.Add(Me.inpTekstonder03)
        Me.Panel2.Controls.Add(Me.inpTekstonder02)
        Me.Panel2.Controls.Add(Me.inpTekstonder01)
        Me.Panel2.Location = New System.Drawing.Point(14, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(433, 182)
        Me.Panel2.TabIndex = 1
        '
        'inpTekstonder08
        '
        Me.inpTekstonder08.AutoReSize = True
        Me.inpTekstonder08.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder08.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder08.KeyEnterRaise = True
        Me.inpTekstonder08.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder08.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder08.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder08.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder08.LabelNaam = ""
        Me.inpTekstonder08.Location = New System.Drawing.Point(9, 150)
        Me.inpTekstonder08.Name = "inpTekstonder08"
        Me.inpTekstonder08.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder08.TabIndex = 7
        Me.inpTekstonder08.Tekst = ""
        Me.inpTekstonder08.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder08.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder08.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder08.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder08.TekstEnabled = True
        Me.inpTekstonder08.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder08.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder08.TekstIngave = "A-"
        Me.inpTekstonder08.TekstLengte = CType(50, Short)
        Me.inpTekstonder08.TekstOverschrijven = True
        Me.inpTekstonder08.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder08.TekstTestIngave = True
        '
        'inpTekstonder07
        '
        Me.inpTekstonder07.AutoReSize = True
        Me.inpTekstonder07.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder07.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder07.KeyEnterRaise = True
        Me.inpTekstonder07.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder07.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder07.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder07.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder07.LabelNaam = ""
        Me.inpTekstonder07.Location = New System.Drawing.Point(9, 129)
        Me.inpTekstonder07.Name = "inpTekstonder07"
        Me.inpTekstonder07.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder07.TabIndex = 6
        Me.inpTekstonder07.Tekst = ""
        Me.inpTekstonder07.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder07.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder07.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder07.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder07.TekstEnabled = True
        Me.inpTekstonder07.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder07.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder07.TekstIngave = "A-"
        Me.inpTekstonder07.TekstLengte = CType(50, Short)
        Me.inpTekstonder07.TekstOverschrijven = True
        Me.inpTekstonder07.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder07.TekstTestIngave = True
        '
        'inpTekstonder06
        '
        Me.inpTekstonder06.AutoReSize = True
        Me.inpTekstonder06.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder06.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder06.KeyEnterRaise = True
        Me.inpTekstonder06.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder06.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder06.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder06.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder06.LabelNaam = ""
        Me.inpTekstonder06.Location = New System.Drawing.Point(9, 108)
        Me.inpTekstonder06.Name = "inpTekstonder06"
        Me.inpTekstonder06.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder06.TabIndex = 5
        Me.inpTekstonder06.Tekst = ""
        Me.inpTekstonder06.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder06.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder06.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder06.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder06.TekstEnabled = True
        Me.inpTekstonder06.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder06.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder06.TekstIngave = "A-"
        Me.inpTekstonder06.TekstLengte = CType(50, Short)
        Me.inpTekstonder06.TekstOverschrijven = True
        Me.inpTekstonder06.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder06.TekstTestIngave = True
        '
        'inpTekstonder05
        '
        Me.inpTekstonder05.AutoReSize = True
        Me.inpTekstonder05.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder05.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder05.KeyEnterRaise = True
        Me.inpTekstonder05.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder05.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder05.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder05.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder05.LabelNaam = ""
        Me.inpTekstonder05.Location = New System.Drawing.Point(9, 88)
        Me.inpTekstonder05.Name = "inpTekstonder05"
        Me.inpTekstonder05.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder05.TabIndex = 4
        Me.inpTekstonder05.Tekst = ""
        Me.inpTekstonder05.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder05.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder05.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder05.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder05.TekstEnabled = True
        Me.inpTekstonder05.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder05.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder05.TekstIngave = "A-"
        Me.inpTekstonder05.TekstLengte = CType(50, Short)
        Me.inpTekstonder05.TekstOverschrijven = True
        Me.inpTekstonder05.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder05.TekstTestIngave = True
        '
        'inpTekstonder04
        '
        Me.inpTekstonder04.AutoReSize = True
        Me.inpTekstonder04.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder04.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder04.KeyEnterRaise = True
        Me.inpTekstonder04.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder04.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder04.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder04.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder04.LabelNaam = ""
        Me.inpTekstonder04.Location = New System.Drawing.Point(9, 67)
        Me.inpTekstonder04.Name = "inpTekstonder04"
        Me.inpTekstonder04.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder04.TabIndex = 3
        Me.inpTekstonder04.Tekst = ""
        Me.inpTekstonder04.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder04.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder04.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder04.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder04.TekstEnabled = True
        Me.inpTekstonder04.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder04.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder04.TekstIngave = "A-"
        Me.inpTekstonder04.TekstLengte = CType(50, Short)
        Me.inpTekstonder04.TekstOverschrijven = True
        Me.inpTekstonder04.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder04.TekstTestIngave = True
        '
        'inpTekstonder03
        '
        Me.inpTekstonder03.AutoReSize = True
        Me.inpTekstonder03.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder03.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder03.KeyEnterRaise = True
        Me.inpTekstonder03.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder03.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder03.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder03.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder03.LabelNaam = ""
        Me.inpTekstonder03.Location = New System.Drawing.Point(9, 47)
        Me.inpTekstonder03.Name = "inpTekstonder03"
        Me.inpTekstonder03.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder03.TabIndex = 2
        Me.inpTekstonder03.Tekst = ""
        Me.inpTekstonder03.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder03.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder03.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder03.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder03.TekstEnabled = True
        Me.inpTekstonder03.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder03.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder03.TekstIngave = "A-"
        Me.inpTekstonder03.TekstLengte = CType(50, Short)
        Me.inpTekstonder03.TekstOverschrijven = True
        Me.inpTekstonder03.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder03.TekstTestIngave = True
        '
        'inpTekstonder02
        '
        Me.inpTekstonder02.AutoReSize = True
        Me.inpTekstonder02.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder02.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder02.KeyEnterRaise = True
        Me.inpTekstonder02.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder02.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder02.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder02.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder02.LabelNaam = ""
        Me.inpTekstonder02.Location = New System.Drawing.Point(9, 28)
        Me.inpTekstonder02.Name = "inpTekstonder02"
        Me.inpTekstonder02.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder02.TabIndex = 1
        Me.inpTekstonder02.Tekst = ""
        Me.inpTekstonder02.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder02.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder02.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder02.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder02.TekstEnabled = True
        Me.inpTekstonder02.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder02.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder02.TekstIngave = "A-"
        Me.inpTekstonder02.TekstLengte = CType(50, Short)
        Me.inpTekstonder02.TekstOverschrijven = True
        Me.inpTekstonder02.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder02.TekstTestIngave = True
        '
        'inpTekstonder01
        '
        Me.inpTekstonder01.AutoReSize = True
        Me.inpTekstonder01.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder01.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekstonder01.KeyEnterRaise = True
        Me.inpTekstonder01.LabelBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inpTekstonder01.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder01.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder01.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekstonder01.LabelNaam = ""
        Me.inpTekstonder01.Location = New System.Drawing.Point(9, 7)
        Me.inpTekstonder01.Name = "inpTekstonder01"
        Me.inpTekstonder01.Size = New System.Drawing.Size(408, 20)
        Me.inpTekstonder01.TabIndex = 0
        Me.inpTekstonder01.Tekst = ""
        Me.inpTekstonder01.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekstonder01.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekstonder01.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekstonder01.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekstonder01.TekstEnabled = True
        Me.inpTekstonder01.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekstonder01.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekstonder01.TekstIngave = "A-"
        Me.inpTekstonder01.TekstLengte = CType(50, Short)
        Me.inpTekstonder01.TekstOverschrijven = True
        Me.inpTekstonder01.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekstonder01.TekstTestIngave = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(560, 578)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Fotos pedigree"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnWis5)
        Me.GroupBox5.Controls.Add(Me.btnOpen5)
        Me.GroupBox5.Controls.Add(Me.PictureBox5)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 309)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(255, 126)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Foto rechts onder"
        '
        'btnWis5
        '
        Me.btnWis5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWis5.Location = New System.Drawing.Point(19, 53)
        Me.btnWis5.Name = "btnWis5"
        Me.btnWis5.Size = New System.Drawing.Size(87, 27)
        Me.btnWis5.TabIndex = 2
        Me.btnWis5.Text = "Wis"
        Me.btnWis5.UseVisualStyleBackColor = True
        '
        'btnOpen5
        '
        Me.btnOpen5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen5.Location = New System.Drawing.Point(19, 88)
        Me.btnOpen5.Name = "btnOpen5"
        Me.btnOpen5.Size = New System.Drawing.Size(87, 27)
        Me.btnOpen5.TabIndex = 1
        Me.btnOpen5.Text = "Open"
        Me.btnOpen5.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox5.Location = New System.Drawing.Point(129, 15)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(117, 102)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 0
        Me.PictureBox5.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnWis4)
        Me.GroupBox4.Controls.Add(Me.btnOpen4)
        Me.GroupBox4.Controls.Add(Me.PictureBox4)
        Me.GroupBox4.Location = New System.Drawing.Point(289, 159)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(255, 126)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Foto midden onder"
        '
        'btnWis4
        '
        Me.btnWis4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWis4.Location = New System.Drawing.Point(19, 53)
        Me.btnWis4.Name = "btnWis4"
        Me.btnWis4.Size = New System.Drawing.Size(87, 27)
        Me.btnWis4.TabIndex = 2
        Me.btnWis4.Text = "Wis"
        Me.btnWis4.UseVisualStyleBackColor = True
        '
        'btnOpen4
        '
        Me.btnOpen4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen4.Location = New System.Drawing.Point(19, 88)
        Me.btnOpen4.Name = "btnOpen4"
        Me.btnOpen4.Size = New System.Drawing.Size(87, 27)
        Me.btnOpen4.TabIndex = 1
        Me.btnOpen4.Text = "Open"
        Me.btnOpen4.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox4.Location = New System.Drawing.Point(129, 15)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(117, 102)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 0
        Me.PictureBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnWis3)
        Me.GroupBox3.Controls.Add(Me.btnOpen3)
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 159)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(255, 126)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Foto links onder"
        '
        'btnWis3
        '
        Me.btnWis3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWis3.Location = New System.Drawing.Point(19, 53)
        Me.btnWis3.Name = "btnWis3"
        Me.btnWis3.Size = New System.Drawing.Size(87, 27)
        Me.btnWis3.TabIndex = 2
        Me.btnWis3.Text = "Wis"
        Me.btnWis3.UseVisualStyleBackColor = True
        '
        'btnOpen3
        '
        Me.btnOpen3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen3.Location = New System.Drawing.Point(19, 88)
        Me.btnOpen3.Name = "btnOpen3"
        Me.btnOpen3.Size = New System.Drawing.Size(87, 27)
        Me.btnOpen3.TabIndex = 1
        Me.btnOpen3.Text = "Open"
        Me.btnOpen3.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.Location = New System.Drawing.Point(129, 15)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(117, 102)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnWis2)
        Me.GroupBox2.Controls.Add(Me.btnOpen2)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(289, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(255, 126)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Foto rechts boven"
        '
        'btnWis2
        '
        Me.btnWis2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWis2.Location = New System.Drawing.Point(19, 55)
        Me.btnWis2.Name = "btnWis2"
        Me.btnWis2.Size = New System.Drawing.Size(87, 27)
        Me.btnWis2.TabIndex = 2
        Me.btnWis2.Text = "Wis"
        Me.btnWis2.UseVisualStyleBackColor = True
        '
        'btnOpen2
        '
        Me.btnOpen2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen2.Location = New System.Drawing.Point(19, 89)
        Me.btnOpen2.Name = "btnOpen2"
        Me.btnOpen2.Size = New System.Drawing.Size(87, 27)
        Me.btnOpen2.TabIndex = 1
        Me.btnOpen2.Text = "Open"
        Me.btnOpen2.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(128, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(117, 102)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnWis1)
        Me.GroupBox1.Controls.Add(Me.btnOpen1)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 126)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Foto opstartscherm"
        '
        'btnWis1
        '
        Me.btnWis1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWis1.Location = New System.Drawing.Point(19, 53)
        Me.btnWis1.Name = "btnWis1"
        Me.btnWis1.Size = New System.Drawing.Size(87, 27)
        Me.btnWis1.TabIndex = 2
        Me.btnWis1.Text = "Wis"
        Me.btnWis1.UseVisualStyleBackColor = True
        '
        'btnOpen1
        '
        Me.btnOpen1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen1.Location = New System.Drawing.Point(19, 88)
        Me.btnOpen1.Name = "btnOpen1"
        Me.btnOpen1.Size = New System.Drawing.Size(87, 27)
        Me.btnOpen1.TabIndex = 1
        Me.btnOpen1.Text = "Open"
        Me.btnOpen1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(129, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(117, 102)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnEinde
        '
        Me.btnEinde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEinde.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEinde.Location = New System.Drawing.Point(488, 629)
        Me.btnEinde.Name = "btnEinde"
        Me.btnEinde.Size = New System.Drawing.Size(93, 33)
        Me.btnEinde.TabIndex = 1
        Me.btnEinde.Text = "Einde"
        Me.btnEinde.UseVisualStyleBackColor = True
        '
        'FrmParamet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.btnEinde)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmParamet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parameters"
        ' After the title: Mono keeps the outer size when the title bar appears, which would cut off
        ' the bottom of the client area.
        Me.ClientSize = New System.Drawing.Size(600, 668)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.grbTaal.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.Dg2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnEinde As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents inpLicentienaam As NorteBex.InputDT
    Friend WithEvents inpLicentiegemeente As NorteBex.InputDT
    Friend WithEvents inpLicentiecode As NorteBex.InputDT
    Friend WithEvents inpLicentieadres As NorteBex.InputDT
    Friend WithEvents inpLicentieEmailadres As NorteBex.InputDT
    Friend WithEvents inpLicentieTelefoon As NorteBex.InputDT
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents grbTaal As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents inpTekstonder05 As NorteBex.InputDT
    Friend WithEvents inpTekstonder04 As NorteBex.InputDT
    Friend WithEvents inpTekstonder03 As NorteBex.InputDT
    Friend WithEvents inpTekstonder02 As NorteBex.InputDT
    Friend WithEvents inpTekstonder01 As NorteBex.InputDT
    Friend WithEvents inpTekstonder06 As NorteBex.InputDT
    Friend WithEvents inpTekstonder08 As NorteBex.InputDT
    Friend WithEvents inpTekstonder07 As NorteBex.InputDT
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOpen1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnWis2 As System.Windows.Forms.Button
    Friend WithEvents btnOpen2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnWis1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnWis5 As System.Windows.Forms.Button
    Friend WithEvents btnOpen5 As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnWis4 As System.Windows.Forms.Button
    Friend WithEvents btnOpen4 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnWis3 As System.Windows.Forms.Button
    Friend WithEvents btnOpen3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLettertype As System.Windows.Forms.ComboBox
    Friend WithEvents inpNationaalnummer As NorteBex.InputDT
    Friend WithEvents btnLicentieOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbboxkleurVrouwelijk As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbBoxkleurMannelijk As System.Windows.Forms.ComboBox
End Class
