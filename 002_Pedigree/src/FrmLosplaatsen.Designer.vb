<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLosplaatsen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLosplaatsen))
        Me.inpNaam = New NorteBex.InputDT()
        Me.panIngave = New System.Windows.Forms.Panel()
        Me.btnLijst = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnEinde = New System.Windows.Forms.Button()
        Me.Teken2 = New NorteBex.Teken()
        Me.btnOpslaan = New System.Windows.Forms.Button()
        Me.inpBasis = New NorteBex.InputDT()
        Me.inpWgs2 = New NorteBex.InputDT()
        Me.inpWgs1 = New NorteBex.InputDT()
        Me.inpNummer = New NorteBex.InputDT()
        Me.btnWijzigen = New System.Windows.Forms.Button()
        Me.panKnoppen = New System.Windows.Forms.Panel()
        Me.btnOpzoeken = New System.Windows.Forms.Button()
        Me.btnNieuw = New System.Windows.Forms.Button()
        Me.btnVorige = New System.Windows.Forms.Button()
        Me.btnVerwijderen = New System.Windows.Forms.Button()
        Me.btnVolgende = New System.Windows.Forms.Button()
        Me.panIngave.SuspendLayout()
        Me.panKnoppen.SuspendLayout()
        Me.SuspendLayout()
        '
        'inpNaam
        '
        Me.inpNaam.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNaam.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpNaam.KeyEnterRaise = True
        Me.inpNaam.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpNaam.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNaam.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNaam.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpNaam.LabelNaam = "Naam       :"
        Me.inpNaam.Location = New System.Drawing.Point(13, 34)
        Me.inpNaam.Name = "inpNaam"
        Me.inpNaam.Size = New System.Drawing.Size(330, 26)
        Me.inpNaam.TabIndex = 1
        Me.inpNaam.Tekst = ""
        Me.inpNaam.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpNaam.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpNaam.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNaam.TekstEditColor = System.Drawing.Color.Black
        Me.inpNaam.TekstEnabled = True
        Me.inpNaam.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNaam.TekstForeColor = System.Drawing.Color.Black
        Me.inpNaam.TekstIngave = "A-"
        Me.inpNaam.TekstLengte = CType(25, Short)
        Me.inpNaam.TekstOverschrijven = True
        Me.inpNaam.TekstTestIngave = True
        '
        'panIngave
        '
        Me.panIngave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panIngave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panIngave.Controls.Add(Me.btnLijst)
        Me.panIngave.Controls.Add(Me.btnEinde)
        Me.panIngave.Controls.Add(Me.Teken2)
        Me.panIngave.Controls.Add(Me.btnOpslaan)
        Me.panIngave.Controls.Add(Me.inpBasis)
        Me.panIngave.Controls.Add(Me.inpWgs2)
        Me.panIngave.Controls.Add(Me.inpWgs1)
        Me.panIngave.Controls.Add(Me.inpNummer)
        Me.panIngave.Controls.Add(Me.inpNaam)
        Me.panIngave.Location = New System.Drawing.Point(7, 58)
        Me.panIngave.Name = "panIngave"
        Me.panIngave.Size = New System.Drawing.Size(612, 157)
        Me.panIngave.TabIndex = 4
        '
        'btnLijst
        '
        Me.btnLijst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLijst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLijst.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLijst.ImageIndex = 8
        Me.btnLijst.ImageList = Me.ImageList1
        Me.btnLijst.Location = New System.Drawing.Point(482, 11)
        Me.btnLijst.Name = "btnLijst"
        Me.btnLijst.Size = New System.Drawing.Size(120, 42)
        Me.btnLijst.TabIndex = 27
        Me.btnLijst.Text = "Lijst"
        Me.btnLijst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLijst.UseVisualStyleBackColor = True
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
        Me.btnEinde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEinde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEinde.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEinde.ImageIndex = 8
        Me.btnEinde.Location = New System.Drawing.Point(482, 116)
        Me.btnEinde.Name = "btnEinde"
        Me.btnEinde.Size = New System.Drawing.Size(120, 28)
        Me.btnEinde.TabIndex = 26
        Me.btnEinde.Text = "Einde"
        Me.btnEinde.UseVisualStyleBackColor = True
        '
        'Teken2
        '
        Me.Teken2.AutoSize = True
        Me.Teken2.BackColor = System.Drawing.Color.Transparent
        Me.Teken2.LijnColor = System.Drawing.Color.Black
        Me.Teken2.LijnDikte = CType(2, Short)
        Me.Teken2.Location = New System.Drawing.Point(470, 0)
        Me.Teken2.Name = "Teken2"
        Me.Teken2.OpvullingColor = System.Drawing.Color.Empty
        Me.Teken2.Size = New System.Drawing.Size(1, 156)
        Me.Teken2.TabIndex = 25
        Me.Teken2.Tekening = NorteBex.Teken.dtTekening.LijnHorizontaal
        '
        'btnOpslaan
        '
        Me.btnOpslaan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOpslaan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpslaan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpslaan.ImageIndex = 5
        Me.btnOpslaan.ImageList = Me.ImageList1
        Me.btnOpslaan.Location = New System.Drawing.Point(332, 102)
        Me.btnOpslaan.Name = "btnOpslaan"
        Me.btnOpslaan.Size = New System.Drawing.Size(125, 42)
        Me.btnOpslaan.TabIndex = 5
        Me.btnOpslaan.Text = "Opslaan"
        Me.btnOpslaan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpslaan.UseVisualStyleBackColor = True
        '
        'inpBasis
        '
        Me.inpBasis.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpBasis.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpBasis.KeyEnterRaise = True
        Me.inpBasis.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpBasis.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpBasis.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpBasis.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpBasis.LabelNaam = "Basis      :"
        Me.inpBasis.Location = New System.Drawing.Point(13, 118)
        Me.inpBasis.Name = "inpBasis"
        Me.inpBasis.Size = New System.Drawing.Size(168, 26)
        Me.inpBasis.TabIndex = 4
        Me.inpBasis.Tekst = ""
        Me.inpBasis.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpBasis.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpBasis.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpBasis.TekstEditColor = System.Drawing.Color.Black
        Me.inpBasis.TekstEnabled = True
        Me.inpBasis.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpBasis.TekstForeColor = System.Drawing.Color.Black
        Me.inpBasis.TekstIngave = "1234567890"
        Me.inpBasis.TekstLengte = CType(7, Short)
        Me.inpBasis.TekstOverschrijven = True
        Me.inpBasis.TekstTestIngave = True
        '
        'inpWgs2
        '
        Me.inpWgs2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpWgs2.KeyEnterRaise = True
        Me.inpWgs2.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpWgs2.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpWgs2.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs2.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpWgs2.LabelNaam = "Wgs 2      :"
        Me.inpWgs2.Location = New System.Drawing.Point(13, 92)
        Me.inpWgs2.Name = "inpWgs2"
        Me.inpWgs2.Size = New System.Drawing.Size(177, 26)
        Me.inpWgs2.TabIndex = 3
        Me.inpWgs2.Tekst = ""
        Me.inpWgs2.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpWgs2.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpWgs2.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpWgs2.TekstEditColor = System.Drawing.Color.Black
        Me.inpWgs2.TekstEnabled = True
        Me.inpWgs2.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs2.TekstForeColor = System.Drawing.Color.Black
        Me.inpWgs2.TekstIngave = "N-"
        Me.inpWgs2.TekstLengte = CType(8, Short)
        Me.inpWgs2.TekstOverschrijven = True
        Me.inpWgs2.TekstTestIngave = True
        '
        'inpWgs1
        '
        Me.inpWgs1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpWgs1.KeyEnterRaise = True
        Me.inpWgs1.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpWgs1.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpWgs1.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpWgs1.LabelNaam = "Wgs 1      :"
        Me.inpWgs1.Location = New System.Drawing.Point(13, 65)
        Me.inpWgs1.Name = "inpWgs1"
        Me.inpWgs1.Size = New System.Drawing.Size(177, 26)
        Me.inpWgs1.TabIndex = 2
        Me.inpWgs1.Tekst = ""
        Me.inpWgs1.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpWgs1.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpWgs1.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpWgs1.TekstEditColor = System.Drawing.Color.Black
        Me.inpWgs1.TekstEnabled = True
        Me.inpWgs1.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpWgs1.TekstForeColor = System.Drawing.Color.Black
        Me.inpWgs1.TekstIngave = "N-"
        Me.inpWgs1.TekstLengte = CType(8, Short)
        Me.inpWgs1.TekstOverschrijven = True
        Me.inpWgs1.TekstTestIngave = True
        '
        'inpNummer
        '
        Me.inpNummer.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNummer.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpNummer.KeyEnterRaise = True
        Me.inpNummer.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpNummer.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNummer.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNummer.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpNummer.LabelNaam = "Nummer     :"
        Me.inpNummer.Location = New System.Drawing.Point(13, 7)
        Me.inpNummer.Name = "inpNummer"
        Me.inpNummer.Size = New System.Drawing.Size(141, 26)
        Me.inpNummer.TabIndex = 0
        Me.inpNummer.Tekst = ""
        Me.inpNummer.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpNummer.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpNummer.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpNummer.TekstEditColor = System.Drawing.Color.Black
        Me.inpNummer.TekstEnabled = True
        Me.inpNummer.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpNummer.TekstForeColor = System.Drawing.Color.Black
        Me.inpNummer.TekstIngave = "1234567890"
        Me.inpNummer.TekstLengte = CType(4, Short)
        Me.inpNummer.TekstOverschrijven = True
        Me.inpNummer.TekstTestIngave = True
        '
        'btnWijzigen
        '
        Me.btnWijzigen.AutoSize = True
        Me.btnWijzigen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnWijzigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWijzigen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWijzigen.ImageIndex = 7
        Me.btnWijzigen.ImageList = Me.ImageList1
        Me.btnWijzigen.Location = New System.Drawing.Point(186, 7)
        Me.btnWijzigen.Name = "btnWijzigen"
        Me.btnWijzigen.Size = New System.Drawing.Size(108, 40)
        Me.btnWijzigen.TabIndex = 28
        Me.btnWijzigen.Text = "Wijzigen"
        Me.btnWijzigen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnWijzigen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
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
        Me.panKnoppen.Dock = System.Windows.Forms.DockStyle.Top
        Me.panKnoppen.Location = New System.Drawing.Point(0, 0)
        Me.panKnoppen.Name = "panKnoppen"
        Me.panKnoppen.Size = New System.Drawing.Size(627, 55)
        Me.panKnoppen.TabIndex = 33
        '
        'btnOpzoeken
        '
        Me.btnOpzoeken.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOpzoeken.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOpzoeken.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnOpzoeken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpzoeken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpzoeken.ImageIndex = 6
        Me.btnOpzoeken.ImageList = Me.ImageList1
        Me.btnOpzoeken.Location = New System.Drawing.Point(8, 7)
        Me.btnOpzoeken.Name = "btnOpzoeken"
        Me.btnOpzoeken.Size = New System.Drawing.Size(42, 40)
        Me.btnOpzoeken.TabIndex = 26
        Me.btnOpzoeken.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpzoeken.UseCompatibleTextRendering = True
        Me.btnOpzoeken.UseVisualStyleBackColor = True
        '
        'btnNieuw
        '
        Me.btnNieuw.AutoSize = True
        Me.btnNieuw.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnNieuw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNieuw.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNieuw.ImageIndex = 1
        Me.btnNieuw.ImageList = Me.ImageList1
        Me.btnNieuw.Location = New System.Drawing.Point(64, 7)
        Me.btnNieuw.Name = "btnNieuw"
        Me.btnNieuw.Size = New System.Drawing.Size(100, 40)
        Me.btnNieuw.TabIndex = 27
        Me.btnNieuw.Text = "Creatie"
        Me.btnNieuw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNieuw.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNieuw.UseCompatibleTextRendering = True
        Me.btnNieuw.UseVisualStyleBackColor = True
        '
        'btnVorige
        '
        Me.btnVorige.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVorige.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVorige.ImageIndex = 4
        Me.btnVorige.ImageList = Me.ImageList1
        Me.btnVorige.Location = New System.Drawing.Point(398, 7)
        Me.btnVorige.Name = "btnVorige"
        Me.btnVorige.Size = New System.Drawing.Size(42, 40)
        Me.btnVorige.TabIndex = 30
        Me.btnVorige.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVorige.UseVisualStyleBackColor = True
        '
        'btnVerwijderen
        '
        Me.btnVerwijderen.AutoSize = True
        Me.btnVerwijderen.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnVerwijderen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerwijderen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerwijderen.ImageIndex = 0
        Me.btnVerwijderen.ImageList = Me.ImageList1
        Me.btnVerwijderen.Location = New System.Drawing.Point(456, 7)
        Me.btnVerwijderen.Name = "btnVerwijderen"
        Me.btnVerwijderen.Size = New System.Drawing.Size(130, 40)
        Me.btnVerwijderen.TabIndex = 31
        Me.btnVerwijderen.Text = "Verwijderen"
        Me.btnVerwijderen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerwijderen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVerwijderen.UseCompatibleTextRendering = True
        Me.btnVerwijderen.UseVisualStyleBackColor = True
        '
        'btnVolgende
        '
        Me.btnVolgende.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVolgende.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVolgende.ImageIndex = 3
        Me.btnVolgende.ImageList = Me.ImageList1
        Me.btnVolgende.Location = New System.Drawing.Point(343, 7)
        Me.btnVolgende.Name = "btnVolgende"
        Me.btnVolgende.Size = New System.Drawing.Size(42, 40)
        Me.btnVolgende.TabIndex = 29
        Me.btnVolgende.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVolgende.UseVisualStyleBackColor = True
        '
        'FrmLosplaatsen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.panKnoppen)
        Me.Controls.Add(Me.panIngave)
        Me.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLosplaatsen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Losplaatsen"
        ' After the title: Mono keeps the outer size when the title bar appears, which would cut off
        ' the bottom of the client area.
        Me.ClientSize = New System.Drawing.Size(627, 227)
        Me.panIngave.ResumeLayout(False)
        Me.panIngave.PerformLayout()
        Me.panKnoppen.ResumeLayout(False)
        Me.panKnoppen.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents inpNaam As NorteBex.InputDT
    Friend WithEvents panIngave As System.Windows.Forms.Panel
    Friend WithEvents inpBasis As NorteBex.InputDT
    Friend WithEvents inpWgs2 As NorteBex.InputDT
    Friend WithEvents inpWgs1 As NorteBex.InputDT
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
    Friend WithEvents Teken2 As NorteBex.Teken
    Friend WithEvents btnEinde As System.Windows.Forms.Button
    Friend WithEvents btnLijst As System.Windows.Forms.Button
End Class
