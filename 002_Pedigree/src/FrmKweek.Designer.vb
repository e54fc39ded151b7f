<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKweek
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKweek))
        Me.inpNaam = New NorteBex.InputDT()
        Me.panIngave = New System.Windows.Forms.Panel()
        Me.btnOpzoekNummer = New System.Windows.Forms.Button()
        Me.lblMoedernaam = New System.Windows.Forms.Label()
        Me.lblVadernaam = New System.Windows.Forms.Label()
        Me.btnOpzoekMoeder = New System.Windows.Forms.Button()
        Me.btnOpzoekVader = New System.Windows.Forms.Button()
        Me.dg = New NorteBex.dtGrid()
        Me.inpTekst3 = New NorteBex.InputDT()
        Me.panKnoppenRechts = New System.Windows.Forms.Panel()
        Me.btnAfdruk = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnEinde = New System.Windows.Forms.Button()
        Me.Teken1 = New NorteBex.Teken()
        Me.inpMoeder = New NorteBex.InputDT()
        Me.inpTekst4 = New NorteBex.InputDT()
        Me.inpTekst2 = New NorteBex.InputDT()
        Me.btnOpslaan = New System.Windows.Forms.Button()
        Me.inpTekst1 = New NorteBex.InputDT()
        Me.inpVader = New NorteBex.InputDT()
        Me.inpNummer = New NorteBex.InputDT()
        Me.btnWijzigen = New System.Windows.Forms.Button()
        Me.panKnoppen = New System.Windows.Forms.Panel()
        Me.btnOpzoeken = New System.Windows.Forms.Button()
        Me.btnNieuw = New System.Windows.Forms.Button()
        Me.btnVorige = New System.Windows.Forms.Button()
        Me.btnVerwijderen = New System.Windows.Forms.Button()
        Me.btnVolgende = New System.Windows.Forms.Button()
        Me.panIngave.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panKnoppenRechts.SuspendLayout()
        Me.panKnoppen.SuspendLayout()
        Me.SuspendLayout()
        '
        'inpNaam
        '
        Me.inpNaam.AutoReSize = True
        resources.ApplyResources(Me.inpNaam, "inpNaam")
        Me.inpNaam.KeyEnterRaise = True
        Me.inpNaam.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpNaam.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNaam.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNaam.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpNaam.LabelNaam = "Naam       :"
        Me.inpNaam.Name = "inpNaam"
        Me.inpNaam.Tekst = ""
        Me.inpNaam.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpNaam.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpNaam.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpNaam.TekstEditColor = System.Drawing.Color.Black
        Me.inpNaam.TekstEnabled = True
        Me.inpNaam.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNaam.TekstForeColor = System.Drawing.Color.Black
        Me.inpNaam.TekstIngave = "A-"
        Me.inpNaam.TekstLengte = CType(20, Short)
        Me.inpNaam.TekstOverschrijven = True
        Me.inpNaam.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpNaam.TekstTestIngave = True
        '
        'panIngave
        '
        Me.panIngave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panIngave.Controls.Add(Me.btnOpzoekNummer)
        Me.panIngave.Controls.Add(Me.lblMoedernaam)
        Me.panIngave.Controls.Add(Me.lblVadernaam)
        Me.panIngave.Controls.Add(Me.btnOpzoekMoeder)
        Me.panIngave.Controls.Add(Me.btnOpzoekVader)
        Me.panIngave.Controls.Add(Me.dg)
        Me.panIngave.Controls.Add(Me.inpTekst3)
        Me.panIngave.Controls.Add(Me.panKnoppenRechts)
        Me.panIngave.Controls.Add(Me.Teken1)
        Me.panIngave.Controls.Add(Me.inpMoeder)
        Me.panIngave.Controls.Add(Me.inpTekst4)
        Me.panIngave.Controls.Add(Me.inpTekst2)
        Me.panIngave.Controls.Add(Me.btnOpslaan)
        Me.panIngave.Controls.Add(Me.inpTekst1)
        Me.panIngave.Controls.Add(Me.inpVader)
        Me.panIngave.Controls.Add(Me.inpNummer)
        Me.panIngave.Controls.Add(Me.inpNaam)
        resources.ApplyResources(Me.panIngave, "panIngave")
        Me.panIngave.Name = "panIngave"
        '
        'btnOpzoekNummer
        '
        resources.ApplyResources(Me.btnOpzoekNummer, "btnOpzoekNummer")
        Me.btnOpzoekNummer.Name = "btnOpzoekNummer"
        Me.btnOpzoekNummer.UseVisualStyleBackColor = True
        '
        'lblMoedernaam
        '
        resources.ApplyResources(Me.lblMoedernaam, "lblMoedernaam")
        Me.lblMoedernaam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMoedernaam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblMoedernaam.ForeColor = System.Drawing.Color.Blue
        Me.lblMoedernaam.Name = "lblMoedernaam"
        '
        'lblVadernaam
        '
        resources.ApplyResources(Me.lblVadernaam, "lblVadernaam")
        Me.lblVadernaam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVadernaam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblVadernaam.ForeColor = System.Drawing.Color.Blue
        Me.lblVadernaam.Name = "lblVadernaam"
        '
        'btnOpzoekMoeder
        '
        resources.ApplyResources(Me.btnOpzoekMoeder, "btnOpzoekMoeder")
        Me.btnOpzoekMoeder.Name = "btnOpzoekMoeder"
        Me.btnOpzoekMoeder.UseVisualStyleBackColor = True
        '
        'btnOpzoekVader
        '
        resources.ApplyResources(Me.btnOpzoekVader, "btnOpzoekVader")
        Me.btnOpzoekVader.Name = "btnOpzoekVader"
        Me.btnOpzoekVader.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AutoNummering = True
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.EnterTab = True
        Me.dg.FitLaatsteKolom = True
        Me.dg.GridFont = New System.Drawing.Font("Courier New", 9.0!)
        resources.ApplyResources(Me.dg, "dg")
        Me.dg.Name = "dg"
        Me.dg.RaiseByBlanco = False
        Me.dg.Sorteerbaar = False
        Me.dg.StartKolIndex = CType(1, Short)
        Me.dg.StartRijIndex = CType(1, Short)
        Me.dg.TekstBackColor = System.Drawing.Color.White
        Me.dg.TekstForeColor = System.Drawing.Color.Black
        '
        'inpTekst3
        '
        Me.inpTekst3.AutoReSize = True
        resources.ApplyResources(Me.inpTekst3, "inpTekst3")
        Me.inpTekst3.KeyEnterRaise = True
        Me.inpTekst3.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpTekst3.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekst3.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst3.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekst3.LabelNaam = ""
        Me.inpTekst3.Name = "inpTekst3"
        Me.inpTekst3.Tekst = ""
        Me.inpTekst3.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekst3.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpTekst3.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpTekst3.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekst3.TekstEnabled = True
        Me.inpTekst3.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst3.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekst3.TekstIngave = "A-"
        Me.inpTekst3.TekstLengte = CType(70, Short)
        Me.inpTekst3.TekstOverschrijven = True
        Me.inpTekst3.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekst3.TekstTestIngave = True
        '
        'panKnoppenRechts
        '
        Me.panKnoppenRechts.BackColor = System.Drawing.SystemColors.Control
        Me.panKnoppenRechts.Controls.Add(Me.btnAfdruk)
        Me.panKnoppenRechts.Controls.Add(Me.btnEinde)
        resources.ApplyResources(Me.panKnoppenRechts, "panKnoppenRechts")
        Me.panKnoppenRechts.Name = "panKnoppenRechts"
        '
        'btnAfdruk
        '
        resources.ApplyResources(Me.btnAfdruk, "btnAfdruk")
        Me.btnAfdruk.ImageList = Me.ImageList1
        Me.btnAfdruk.Name = "btnAfdruk"
        Me.btnAfdruk.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "remove.ico")
        Me.ImageList1.Images.SetKeyName(1, "opslaan.png")
        Me.ImageList1.Images.SetKeyName(2, "find.png")
        Me.ImageList1.Images.SetKeyName(3, "volgende.ICO")
        Me.ImageList1.Images.SetKeyName(4, "vorige.ICO")
        Me.ImageList1.Images.SetKeyName(5, "save2.bmp")
        Me.ImageList1.Images.SetKeyName(6, "search.ico")
        Me.ImageList1.Images.SetKeyName(7, "CHKBOOK.ICO")
        Me.ImageList1.Images.SetKeyName(8, "document-print.png")
        '
        'btnEinde
        '
        resources.ApplyResources(Me.btnEinde, "btnEinde")
        Me.btnEinde.Name = "btnEinde"
        Me.btnEinde.UseVisualStyleBackColor = True
        '
        'Teken1
        '
        resources.ApplyResources(Me.Teken1, "Teken1")
        Me.Teken1.BackColor = System.Drawing.Color.Transparent
        Me.Teken1.LijnColor = System.Drawing.Color.Black
        Me.Teken1.LijnDikte = CType(2, Short)
        Me.Teken1.Name = "Teken1"
        Me.Teken1.OpvullingColor = System.Drawing.Color.Empty
        Me.Teken1.TabStop = False
        Me.Teken1.Tekening = NorteBex.Teken.dtTekening.Rechthoek
        '
        'inpMoeder
        '
        Me.inpMoeder.AutoReSize = True
        resources.ApplyResources(Me.inpMoeder, "inpMoeder")
        Me.inpMoeder.KeyEnterRaise = True
        Me.inpMoeder.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpMoeder.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpMoeder.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpMoeder.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpMoeder.LabelNaam = "Moeder     :"
        Me.inpMoeder.Name = "inpMoeder"
        Me.inpMoeder.Tekst = ""
        Me.inpMoeder.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpMoeder.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpMoeder.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpMoeder.TekstEditColor = System.Drawing.Color.Black
        Me.inpMoeder.TekstEnabled = True
        Me.inpMoeder.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpMoeder.TekstForeColor = System.Drawing.Color.Black
        Me.inpMoeder.TekstIngave = "A-"
        Me.inpMoeder.TekstLengte = CType(12, Short)
        Me.inpMoeder.TekstOverschrijven = True
        Me.inpMoeder.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpMoeder.TekstTestIngave = True
        '
        'inpTekst4
        '
        Me.inpTekst4.AutoReSize = True
        resources.ApplyResources(Me.inpTekst4, "inpTekst4")
        Me.inpTekst4.KeyEnterRaise = True
        Me.inpTekst4.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpTekst4.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekst4.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst4.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekst4.LabelNaam = ""
        Me.inpTekst4.Name = "inpTekst4"
        Me.inpTekst4.Tekst = ""
        Me.inpTekst4.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekst4.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpTekst4.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpTekst4.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekst4.TekstEnabled = True
        Me.inpTekst4.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst4.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekst4.TekstIngave = "A-"
        Me.inpTekst4.TekstLengte = CType(70, Short)
        Me.inpTekst4.TekstOverschrijven = True
        Me.inpTekst4.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekst4.TekstTestIngave = True
        '
        'inpTekst2
        '
        Me.inpTekst2.AutoReSize = True
        resources.ApplyResources(Me.inpTekst2, "inpTekst2")
        Me.inpTekst2.KeyEnterRaise = True
        Me.inpTekst2.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpTekst2.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekst2.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst2.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekst2.LabelNaam = ""
        Me.inpTekst2.Name = "inpTekst2"
        Me.inpTekst2.Tekst = ""
        Me.inpTekst2.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekst2.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpTekst2.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpTekst2.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekst2.TekstEnabled = True
        Me.inpTekst2.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst2.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekst2.TekstIngave = "A-"
        Me.inpTekst2.TekstLengte = CType(70, Short)
        Me.inpTekst2.TekstOverschrijven = True
        Me.inpTekst2.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekst2.TekstTestIngave = True
        '
        'btnOpslaan
        '
        resources.ApplyResources(Me.btnOpslaan, "btnOpslaan")
        Me.btnOpslaan.ImageList = Me.ImageList1
        Me.btnOpslaan.Name = "btnOpslaan"
        Me.btnOpslaan.TabStop = False
        Me.btnOpslaan.UseVisualStyleBackColor = True
        '
        'inpTekst1
        '
        Me.inpTekst1.AutoReSize = True
        resources.ApplyResources(Me.inpTekst1, "inpTekst1")
        Me.inpTekst1.KeyEnterRaise = True
        Me.inpTekst1.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpTekst1.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekst1.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekst1.LabelNaam = ""
        Me.inpTekst1.Name = "inpTekst1"
        Me.inpTekst1.Tekst = ""
        Me.inpTekst1.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekst1.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpTekst1.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpTekst1.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekst1.TekstEnabled = True
        Me.inpTekst1.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst1.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekst1.TekstIngave = "A-"
        Me.inpTekst1.TekstLengte = CType(70, Short)
        Me.inpTekst1.TekstOverschrijven = True
        Me.inpTekst1.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTekst1.TekstTestIngave = True
        '
        'inpVader
        '
        Me.inpVader.AutoReSize = True
        resources.ApplyResources(Me.inpVader, "inpVader")
        Me.inpVader.KeyEnterRaise = True
        Me.inpVader.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpVader.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpVader.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpVader.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpVader.LabelNaam = "Vader      :"
        Me.inpVader.Name = "inpVader"
        Me.inpVader.Tekst = ""
        Me.inpVader.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpVader.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpVader.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpVader.TekstEditColor = System.Drawing.Color.Black
        Me.inpVader.TekstEnabled = True
        Me.inpVader.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpVader.TekstForeColor = System.Drawing.Color.Black
        Me.inpVader.TekstIngave = "A-"
        Me.inpVader.TekstLengte = CType(12, Short)
        Me.inpVader.TekstOverschrijven = True
        Me.inpVader.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpVader.TekstTestIngave = True
        '
        'inpNummer
        '
        Me.inpNummer.AutoReSize = True
        resources.ApplyResources(Me.inpNummer, "inpNummer")
        Me.inpNummer.KeyEnterRaise = True
        Me.inpNummer.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpNummer.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNummer.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNummer.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpNummer.LabelNaam = "Nummer     :"
        Me.inpNummer.Name = "inpNummer"
        Me.inpNummer.Tekst = ""
        Me.inpNummer.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpNummer.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpNummer.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpNummer.TekstEditColor = System.Drawing.Color.Black
        Me.inpNummer.TekstEnabled = True
        Me.inpNummer.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNummer.TekstForeColor = System.Drawing.Color.Black
        Me.inpNummer.TekstIngave = "1234567890"
        Me.inpNummer.TekstLengte = CType(5, Short)
        Me.inpNummer.TekstOverschrijven = True
        Me.inpNummer.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpNummer.TekstTestIngave = True
        '
        'btnWijzigen
        '
        resources.ApplyResources(Me.btnWijzigen, "btnWijzigen")
        Me.btnWijzigen.ImageList = Me.ImageList1
        Me.btnWijzigen.Name = "btnWijzigen"
        Me.btnWijzigen.UseCompatibleTextRendering = True
        Me.btnWijzigen.UseVisualStyleBackColor = True
        '
        'panKnoppen
        '
        Me.panKnoppen.BackColor = System.Drawing.SystemColors.Control
        Me.panKnoppen.Controls.Add(Me.btnOpzoeken)
        Me.panKnoppen.Controls.Add(Me.btnNieuw)
        Me.panKnoppen.Controls.Add(Me.btnWijzigen)
        Me.panKnoppen.Controls.Add(Me.btnVorige)
        Me.panKnoppen.Controls.Add(Me.btnVerwijderen)
        Me.panKnoppen.Controls.Add(Me.btnVolgende)
        resources.ApplyResources(Me.panKnoppen, "panKnoppen")
        Me.panKnoppen.Name = "panKnoppen"
        '
        'btnOpzoeken
        '
        resources.ApplyResources(Me.btnOpzoeken, "btnOpzoeken")
        Me.btnOpzoeken.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnOpzoeken.ImageList = Me.ImageList1
        Me.btnOpzoeken.Name = "btnOpzoeken"
        Me.btnOpzoeken.UseCompatibleTextRendering = True
        Me.btnOpzoeken.UseVisualStyleBackColor = True
        '
        'btnNieuw
        '
        resources.ApplyResources(Me.btnNieuw, "btnNieuw")
        Me.btnNieuw.ImageList = Me.ImageList1
        Me.btnNieuw.Name = "btnNieuw"
        Me.btnNieuw.UseCompatibleTextRendering = True
        Me.btnNieuw.UseVisualStyleBackColor = True
        '
        'btnVorige
        '
        resources.ApplyResources(Me.btnVorige, "btnVorige")
        Me.btnVorige.ImageList = Me.ImageList1
        Me.btnVorige.Name = "btnVorige"
        Me.btnVorige.UseVisualStyleBackColor = True
        '
        'btnVerwijderen
        '
        resources.ApplyResources(Me.btnVerwijderen, "btnVerwijderen")
        Me.btnVerwijderen.ImageList = Me.ImageList1
        Me.btnVerwijderen.Name = "btnVerwijderen"
        Me.btnVerwijderen.UseCompatibleTextRendering = True
        Me.btnVerwijderen.UseVisualStyleBackColor = True
        '
        'btnVolgende
        '
        resources.ApplyResources(Me.btnVolgende, "btnVolgende")
        Me.btnVolgende.ImageList = Me.ImageList1
        Me.btnVolgende.Name = "btnVolgende"
        Me.btnVolgende.UseVisualStyleBackColor = True
        '
        'FrmKweek
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.panKnoppen)
        Me.Controls.Add(Me.panIngave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmKweek"
        Me.ShowInTaskbar = False
        Me.panIngave.ResumeLayout(False)
        Me.panIngave.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panKnoppenRechts.ResumeLayout(False)
        Me.panKnoppen.ResumeLayout(False)
        Me.panKnoppen.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents inpNaam As NorteBex.InputDT
    Friend WithEvents panIngave As System.Windows.Forms.Panel
    Friend WithEvents inpTekst1 As NorteBex.InputDT
    Friend WithEvents inpVader As NorteBex.InputDT
    Friend WithEvents inpNummer As NorteBex.InputDT
    Friend WithEvents btnVorige As System.Windows.Forms.Button
    Friend WithEvents btnVolgende As System.Windows.Forms.Button
    Friend WithEvents btnVerwijderen As System.Windows.Forms.Button
    Friend WithEvents btnWijzigen As System.Windows.Forms.Button
    Friend WithEvents btnOpzoeken As System.Windows.Forms.Button
    Friend WithEvents btnNieuw As System.Windows.Forms.Button
    Friend WithEvents btnOpslaan As System.Windows.Forms.Button
    Friend WithEvents panKnoppen As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents inpTekst4 As NorteBex.InputDT
    Friend WithEvents inpTekst2 As NorteBex.InputDT
    Friend WithEvents inpMoeder As NorteBex.InputDT
    Friend WithEvents panKnoppenRechts As System.Windows.Forms.Panel
    Friend WithEvents btnEinde As System.Windows.Forms.Button
    Friend WithEvents Teken1 As NorteBex.Teken
    Friend WithEvents inpTekst3 As NorteBex.InputDT
    Friend WithEvents dg As NorteBex.dtGrid
    Friend WithEvents btnAfdruk As System.Windows.Forms.Button
    Friend WithEvents lblMoedernaam As System.Windows.Forms.Label
    Friend WithEvents lblVadernaam As System.Windows.Forms.Label
    Friend WithEvents btnOpzoekMoeder As System.Windows.Forms.Button
    Friend WithEvents btnOpzoekVader As System.Windows.Forms.Button
    Friend WithEvents btnOpzoekNummer As Button
End Class
