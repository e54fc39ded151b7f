<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdressen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAdressen))
        Me.inpNaam = New NorteBex.InputDT()
        Me.panIngave = New System.Windows.Forms.Panel()
        Me.btnOpzoekNummer = New System.Windows.Forms.Button()
        Me.btnOpzoekNaam = New System.Windows.Forms.Button()
        Me.panKnoppenRechts = New System.Windows.Forms.Panel()
        Me.btnAdreslijst = New System.Windows.Forms.Button()
        Me.btnEinde = New System.Windows.Forms.Button()
        Me.btnEtiketten = New System.Windows.Forms.Button()
        Me.Teken1 = New NorteBex.Teken()
        Me.btnAfstanden = New System.Windows.Forms.Button()
        Me.btnSnelheid = New System.Windows.Forms.Button()
        Me.btnTabel = New System.Windows.Forms.Button()
        Me.inpNationaalnummer = New NorteBex.InputDT()
        Me.inpInfo = New NorteBex.InputDT()
        Me.inpWgs2 = New NorteBex.InputDT()
        Me.inpWgs1 = New NorteBex.InputDT()
        Me.inpCode = New NorteBex.InputDT()
        Me.inpTelefoon = New NorteBex.InputDT()
        Me.btnOpslaan = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.inpGemeente = New NorteBex.InputDT()
        Me.inpPostcode = New NorteBex.InputDT()
        Me.inpAdres = New NorteBex.InputDT()
        Me.inpNummer = New NorteBex.InputDT()
        Me.btnWijzigen = New System.Windows.Forms.Button()
        Me.panKnoppen = New System.Windows.Forms.Panel()
        Me.btnOpzoeken = New System.Windows.Forms.Button()
        Me.btnNieuw = New System.Windows.Forms.Button()
        Me.btnVorige = New System.Windows.Forms.Button()
        Me.btnVerwijderen = New System.Windows.Forms.Button()
        Me.btnVolgende = New System.Windows.Forms.Button()
        Me.panIngave.SuspendLayout()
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
        Me.inpNaam.TekstLengte = CType(25, Short)
        Me.inpNaam.TekstOverschrijven = True
        Me.inpNaam.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpNaam.TekstTestIngave = True
        '
        'panIngave
        '
        Me.panIngave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panIngave.Controls.Add(Me.btnOpzoekNummer)
        Me.panIngave.Controls.Add(Me.btnOpzoekNaam)
        Me.panIngave.Controls.Add(Me.panKnoppenRechts)
        Me.panIngave.Controls.Add(Me.inpNationaalnummer)
        Me.panIngave.Controls.Add(Me.inpInfo)
        Me.panIngave.Controls.Add(Me.inpWgs2)
        Me.panIngave.Controls.Add(Me.inpWgs1)
        Me.panIngave.Controls.Add(Me.inpCode)
        Me.panIngave.Controls.Add(Me.inpTelefoon)
        Me.panIngave.Controls.Add(Me.btnOpslaan)
        Me.panIngave.Controls.Add(Me.inpGemeente)
        Me.panIngave.Controls.Add(Me.inpPostcode)
        Me.panIngave.Controls.Add(Me.inpAdres)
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
        'btnOpzoekNaam
        '
        resources.ApplyResources(Me.btnOpzoekNaam, "btnOpzoekNaam")
        Me.btnOpzoekNaam.Name = "btnOpzoekNaam"
        Me.btnOpzoekNaam.UseVisualStyleBackColor = True
        '
        'panKnoppenRechts
        '
        Me.panKnoppenRechts.BackColor = System.Drawing.SystemColors.Control
        Me.panKnoppenRechts.Controls.Add(Me.btnAdreslijst)
        Me.panKnoppenRechts.Controls.Add(Me.btnEinde)
        Me.panKnoppenRechts.Controls.Add(Me.btnEtiketten)
        Me.panKnoppenRechts.Controls.Add(Me.Teken1)
        Me.panKnoppenRechts.Controls.Add(Me.btnAfstanden)
        Me.panKnoppenRechts.Controls.Add(Me.btnSnelheid)
        Me.panKnoppenRechts.Controls.Add(Me.btnTabel)
        resources.ApplyResources(Me.panKnoppenRechts, "panKnoppenRechts")
        Me.panKnoppenRechts.Name = "panKnoppenRechts"
        '
        'btnAdreslijst
        '
        resources.ApplyResources(Me.btnAdreslijst, "btnAdreslijst")
        Me.btnAdreslijst.Name = "btnAdreslijst"
        Me.btnAdreslijst.UseVisualStyleBackColor = True
        '
        'btnEinde
        '
        resources.ApplyResources(Me.btnEinde, "btnEinde")
        Me.btnEinde.Name = "btnEinde"
        Me.btnEinde.UseVisualStyleBackColor = True
        '
        'btnEtiketten
        '
        resources.ApplyResources(Me.btnEtiketten, "btnEtiketten")
        Me.btnEtiketten.Name = "btnEtiketten"
        Me.btnEtiketten.UseVisualStyleBackColor = True
        '
        'Teken1
        '
        resources.ApplyResources(Me.Teken1, "Teken1")
        Me.Teken1.BackColor = System.Drawing.Color.Transparent
        Me.Teken1.LijnColor = System.Drawing.Color.Black
        Me.Teken1.LijnDikte = CType(2, Short)
        Me.Teken1.Name = "Teken1"
        Me.Teken1.OpvullingColor = System.Drawing.Color.Empty
        Me.Teken1.Tekening = NorteBex.Teken.dtTekening.Rechthoek
        '
        'btnAfstanden
        '
        resources.ApplyResources(Me.btnAfstanden, "btnAfstanden")
        Me.btnAfstanden.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAfstanden.Name = "btnAfstanden"
        Me.btnAfstanden.UseVisualStyleBackColor = True
        '
        'btnSnelheid
        '
        resources.ApplyResources(Me.btnSnelheid, "btnSnelheid")
        Me.btnSnelheid.Name = "btnSnelheid"
        Me.btnSnelheid.UseVisualStyleBackColor = True
        '
        'btnTabel
        '
        resources.ApplyResources(Me.btnTabel, "btnTabel")
        Me.btnTabel.Name = "btnTabel"
        Me.btnTabel.UseVisualStyleBackColor = True
        '
        'inpNationaalnummer
        '
        Me.inpNationaalnummer.AutoReSize = True
        resources.ApplyResources(Me.inpNationaalnummer, "inpNationaalnummer")
        Me.inpNationaalnummer.KeyEnterRaise = True
        Me.inpNationaalnummer.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpNationaalnummer.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNationaalnummer.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNationaalnummer.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpNationaalnummer.LabelNaam = "Nationaalnummer  :"
        Me.inpNationaalnummer.Name = "inpNationaalnummer"
        Me.inpNationaalnummer.Tekst = ""
        Me.inpNationaalnummer.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpNationaalnummer.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpNationaalnummer.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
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
        'inpInfo
        '
        Me.inpInfo.AutoReSize = True
        resources.ApplyResources(Me.inpInfo, "inpInfo")
        Me.inpInfo.KeyEnterRaise = True
        Me.inpInfo.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpInfo.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpInfo.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpInfo.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpInfo.LabelNaam = "Info       :"
        Me.inpInfo.Name = "inpInfo"
        Me.inpInfo.Tekst = ""
        Me.inpInfo.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpInfo.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpInfo.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpInfo.TekstEditColor = System.Drawing.Color.Black
        Me.inpInfo.TekstEnabled = True
        Me.inpInfo.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpInfo.TekstForeColor = System.Drawing.Color.Black
        Me.inpInfo.TekstIngave = "A-"
        Me.inpInfo.TekstLengte = CType(26, Short)
        Me.inpInfo.TekstOverschrijven = True
        Me.inpInfo.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpInfo.TekstTestIngave = True
        '
        'inpWgs2
        '
        Me.inpWgs2.AutoReSize = True
        resources.ApplyResources(Me.inpWgs2, "inpWgs2")
        Me.inpWgs2.KeyEnterRaise = True
        Me.inpWgs2.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpWgs2.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpWgs2.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs2.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpWgs2.LabelNaam = "Wgs 2      :"
        Me.inpWgs2.Name = "inpWgs2"
        Me.inpWgs2.Tekst = ""
        Me.inpWgs2.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpWgs2.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpWgs2.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpWgs2.TekstEditColor = System.Drawing.Color.Black
        Me.inpWgs2.TekstEnabled = True
        Me.inpWgs2.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs2.TekstForeColor = System.Drawing.Color.Black
        Me.inpWgs2.TekstIngave = "N-"
        Me.inpWgs2.TekstLengte = CType(8, Short)
        Me.inpWgs2.TekstOverschrijven = True
        Me.inpWgs2.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpWgs2.TekstTestIngave = True
        '
        'inpWgs1
        '
        Me.inpWgs1.AutoReSize = True
        resources.ApplyResources(Me.inpWgs1, "inpWgs1")
        Me.inpWgs1.KeyEnterRaise = True
        Me.inpWgs1.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpWgs1.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpWgs1.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpWgs1.LabelNaam = "Wgs 1      :"
        Me.inpWgs1.Name = "inpWgs1"
        Me.inpWgs1.Tekst = ""
        Me.inpWgs1.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpWgs1.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpWgs1.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpWgs1.TekstEditColor = System.Drawing.Color.Black
        Me.inpWgs1.TekstEnabled = True
        Me.inpWgs1.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs1.TekstForeColor = System.Drawing.Color.Black
        Me.inpWgs1.TekstIngave = "N-"
        Me.inpWgs1.TekstLengte = CType(8, Short)
        Me.inpWgs1.TekstOverschrijven = True
        Me.inpWgs1.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpWgs1.TekstTestIngave = True
        '
        'inpCode
        '
        Me.inpCode.AutoReSize = True
        resources.ApplyResources(Me.inpCode, "inpCode")
        Me.inpCode.KeyEnterRaise = True
        Me.inpCode.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpCode.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpCode.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpCode.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpCode.LabelNaam = "Code       :"
        Me.inpCode.Name = "inpCode"
        Me.inpCode.Tekst = ""
        Me.inpCode.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpCode.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpCode.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpCode.TekstEditColor = System.Drawing.Color.Black
        Me.inpCode.TekstEnabled = True
        Me.inpCode.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpCode.TekstForeColor = System.Drawing.Color.Black
        Me.inpCode.TekstIngave = "A-"
        Me.inpCode.TekstLengte = CType(3, Short)
        Me.inpCode.TekstOverschrijven = True
        Me.inpCode.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpCode.TekstTestIngave = True
        '
        'inpTelefoon
        '
        Me.inpTelefoon.AutoReSize = True
        resources.ApplyResources(Me.inpTelefoon, "inpTelefoon")
        Me.inpTelefoon.KeyEnterRaise = True
        Me.inpTelefoon.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpTelefoon.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTelefoon.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTelefoon.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTelefoon.LabelNaam = "Telefoon   :"
        Me.inpTelefoon.Name = "inpTelefoon"
        Me.inpTelefoon.Tekst = ""
        Me.inpTelefoon.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTelefoon.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpTelefoon.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpTelefoon.TekstEditColor = System.Drawing.Color.Black
        Me.inpTelefoon.TekstEnabled = True
        Me.inpTelefoon.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTelefoon.TekstForeColor = System.Drawing.Color.Black
        Me.inpTelefoon.TekstIngave = "A-"
        Me.inpTelefoon.TekstLengte = CType(15, Short)
        Me.inpTelefoon.TekstOverschrijven = True
        Me.inpTelefoon.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpTelefoon.TekstTestIngave = True
        '
        'btnOpslaan
        '
        resources.ApplyResources(Me.btnOpslaan, "btnOpslaan")
        Me.btnOpslaan.ImageList = Me.ImageList1
        Me.btnOpslaan.Name = "btnOpslaan"
        Me.btnOpslaan.UseVisualStyleBackColor = True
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
        '
        'inpGemeente
        '
        Me.inpGemeente.AutoReSize = True
        resources.ApplyResources(Me.inpGemeente, "inpGemeente")
        Me.inpGemeente.KeyEnterRaise = True
        Me.inpGemeente.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpGemeente.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpGemeente.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpGemeente.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpGemeente.LabelNaam = "Gemeente :"
        Me.inpGemeente.Name = "inpGemeente"
        Me.inpGemeente.Tekst = ""
        Me.inpGemeente.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpGemeente.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpGemeente.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpGemeente.TekstEditColor = System.Drawing.Color.Black
        Me.inpGemeente.TekstEnabled = True
        Me.inpGemeente.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpGemeente.TekstForeColor = System.Drawing.Color.Black
        Me.inpGemeente.TekstIngave = "A-"
        Me.inpGemeente.TekstLengte = CType(25, Short)
        Me.inpGemeente.TekstOverschrijven = True
        Me.inpGemeente.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpGemeente.TekstTestIngave = True
        '
        'inpPostcode
        '
        Me.inpPostcode.AutoReSize = True
        resources.ApplyResources(Me.inpPostcode, "inpPostcode")
        Me.inpPostcode.KeyEnterRaise = True
        Me.inpPostcode.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpPostcode.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpPostcode.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpPostcode.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpPostcode.LabelNaam = "Postcode   :"
        Me.inpPostcode.Name = "inpPostcode"
        Me.inpPostcode.Tekst = ""
        Me.inpPostcode.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpPostcode.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpPostcode.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpPostcode.TekstEditColor = System.Drawing.Color.Black
        Me.inpPostcode.TekstEnabled = True
        Me.inpPostcode.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpPostcode.TekstForeColor = System.Drawing.Color.Black
        Me.inpPostcode.TekstIngave = "1234567890"
        Me.inpPostcode.TekstLengte = CType(4, Short)
        Me.inpPostcode.TekstOverschrijven = True
        Me.inpPostcode.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpPostcode.TekstTestIngave = True
        '
        'inpAdres
        '
        Me.inpAdres.AutoReSize = True
        resources.ApplyResources(Me.inpAdres, "inpAdres")
        Me.inpAdres.KeyEnterRaise = True
        Me.inpAdres.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpAdres.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpAdres.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpAdres.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpAdres.LabelNaam = "Adres      :"
        Me.inpAdres.Name = "inpAdres"
        Me.inpAdres.Tekst = ""
        Me.inpAdres.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpAdres.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpAdres.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpAdres.TekstEditColor = System.Drawing.Color.Black
        Me.inpAdres.TekstEnabled = True
        Me.inpAdres.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpAdres.TekstForeColor = System.Drawing.Color.Black
        Me.inpAdres.TekstIngave = "A-"
        Me.inpAdres.TekstLengte = CType(25, Short)
        Me.inpAdres.TekstOverschrijven = True
        Me.inpAdres.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpAdres.TekstTestIngave = True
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
        Me.inpNummer.TekstLengte = CType(4, Short)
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
        'FrmAdressen
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.panKnoppen)
        Me.Controls.Add(Me.panIngave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAdressen"
        Me.ShowInTaskbar = False
        Me.panIngave.ResumeLayout(False)
        Me.panKnoppenRechts.ResumeLayout(False)
        Me.panKnoppenRechts.PerformLayout()
        Me.panKnoppen.ResumeLayout(False)
        Me.panKnoppen.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents inpNaam As NorteBex.InputDT
    Friend WithEvents panIngave As System.Windows.Forms.Panel
    Friend WithEvents inpGemeente As NorteBex.InputDT
    Friend WithEvents inpPostcode As NorteBex.InputDT
    Friend WithEvents inpAdres As NorteBex.InputDT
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
    Friend WithEvents inpInfo As NorteBex.InputDT
    Friend WithEvents inpWgs2 As NorteBex.InputDT
    Friend WithEvents inpWgs1 As NorteBex.InputDT
    Friend WithEvents inpCode As NorteBex.InputDT
    Friend WithEvents inpTelefoon As NorteBex.InputDT
    Friend WithEvents inpNationaalnummer As NorteBex.InputDT
    Friend WithEvents panKnoppenRechts As System.Windows.Forms.Panel
    Friend WithEvents btnEinde As System.Windows.Forms.Button
    Friend WithEvents btnEtiketten As System.Windows.Forms.Button
    Friend WithEvents btnAfstanden As System.Windows.Forms.Button
    Friend WithEvents btnSnelheid As System.Windows.Forms.Button
    Friend WithEvents btnTabel As System.Windows.Forms.Button
    Friend WithEvents Teken1 As NorteBex.Teken
    Friend WithEvents btnOpzoekNummer As System.Windows.Forms.Button
    Friend WithEvents btnOpzoekNaam As System.Windows.Forms.Button
    Friend WithEvents btnAdreslijst As System.Windows.Forms.Button
End Class
