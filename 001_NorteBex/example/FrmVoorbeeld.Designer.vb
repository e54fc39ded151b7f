<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVoorbeeld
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
        Me.inpNaam = New NorteBex.InputDT()
        Me.inpGetal = New NorteBex.InputDT()
        Me.inpNummer = New NorteBex.InputDT()
        Me.inpDatum = New NorteBex.InputDT()
        Me.inpUur = New NorteBex.InputDT()
        Me.inpBedrag = New NorteBex.InputDT()
        Me.inpGeslacht = New NorteBex.InputDT()
        Me.dg = New NorteBex.dtGrid()
        Me.tknRechthoek = New NorteBex.Teken()
        Me.tknCirkel = New NorteBex.Teken()
        Me.tknPijl = New NorteBex.Teken()
        Me.tknSter = New NorteBex.Teken()
        Me.tknLijn = New NorteBex.Teken()
        Me.panTekening = New System.Windows.Forms.Panel()
        Me.lblDtDll = New System.Windows.Forms.Label()
        Me.rtbTekst = New NorteBex.dtRichtTextBox.dtRichTextBox()
        Me.panArray = New System.Windows.Forms.Panel()
        Me.inpArray0 = New NorteBex.InputDT()
        Me.btnMenuOnder = New System.Windows.Forms.Button()
        Me.btnMenuMidden = New System.Windows.Forms.Button()
        Me.btnVragen = New System.Windows.Forms.Button()
        Me.btnInputBox = New System.Windows.Forms.Button()
        Me.btnPaswoord = New System.Windows.Forms.Button()
        Me.btnMaakArray = New System.Windows.Forms.Button()
        Me.lblUitkomst = New System.Windows.Forms.Label()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panArray.SuspendLayout()
        Me.SuspendLayout()
        '
        'inpNaam
        '
        Me.inpNaam.LabelNaam = "Naam     :"
        Me.inpNaam.Location = New System.Drawing.Point(12, 12)
        Me.inpNaam.Name = "inpNaam"
        Me.inpNaam.TabIndex = 0
        Me.inpNaam.Tekst = "Jan"
        Me.inpNaam.TekstIngave = "A-"
        Me.inpNaam.TekstLengte = CType(20, Short)
        '
        'inpGetal
        '
        Me.inpGetal.LabelNaam = "Getal    :"
        Me.inpGetal.Location = New System.Drawing.Point(12, 40)
        Me.inpGetal.Name = "inpGetal"
        Me.inpGetal.TabIndex = 1
        Me.inpGetal.Tekst = ""
        Me.inpGetal.TekstIngave = "N-"
        Me.inpGetal.TekstLengte = CType(8, Short)
        '
        'inpNummer
        '
        Me.inpNummer.LabelNaam = "Nummer   :"
        Me.inpNummer.Location = New System.Drawing.Point(12, 68)
        Me.inpNummer.Name = "inpNummer"
        Me.inpNummer.TabIndex = 2
        Me.inpNummer.Tekst = ""
        Me.inpNummer.TekstIngave = "L-"
        Me.inpNummer.TekstLengte = CType(9, Short)
        '
        'inpDatum
        '
        Me.inpDatum.LabelNaam = "Datum    :"
        Me.inpDatum.Location = New System.Drawing.Point(12, 96)
        Me.inpDatum.Name = "inpDatum"
        Me.inpDatum.TabIndex = 3
        Me.inpDatum.Tekst = ""
        Me.inpDatum.TekstIngave = "D-"
        Me.inpDatum.TekstLengte = CType(8, Short)
        '
        'inpUur
        '
        Me.inpUur.LabelNaam = "Uur      :"
        Me.inpUur.Location = New System.Drawing.Point(12, 124)
        Me.inpUur.Name = "inpUur"
        Me.inpUur.TabIndex = 4
        Me.inpUur.Tekst = ""
        Me.inpUur.TekstIngave = "U-"
        Me.inpUur.TekstLengte = CType(7, Short)
        '
        'inpBedrag
        '
        Me.inpBedrag.LabelNaam = "Bedrag   :"
        Me.inpBedrag.Location = New System.Drawing.Point(12, 152)
        Me.inpBedrag.Name = "inpBedrag"
        Me.inpBedrag.TabIndex = 5
        Me.inpBedrag.Tekst = ""
        Me.inpBedrag.TekstIngave = "B-"
        Me.inpBedrag.TekstLengte = CType(15, Short)
        '
        'inpGeslacht
        '
        Me.inpGeslacht.LabelNaam = "Geslacht :"
        Me.inpGeslacht.Location = New System.Drawing.Point(12, 180)
        Me.inpGeslacht.Name = "inpGeslacht"
        Me.inpGeslacht.TabIndex = 6
        Me.inpGeslacht.Tekst = ""
        Me.inpGeslacht.TekstIngave = "MVOmvo"
        Me.inpGeslacht.TekstLengte = CType(1, Short)
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AutoNummering = True
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg.EnterTab = True
        Me.dg.FitLaatsteKolom = True
        Me.dg.GridFont = New System.Drawing.Font("Courier New", 9.0!)
        Me.dg.Location = New System.Drawing.Point(12, 214)
        Me.dg.Name = "dg"
        Me.dg.RaiseByBlanco = False
        Me.dg.Size = New System.Drawing.Size(420, 150)
        Me.dg.Sorteerbaar = False
        Me.dg.StartKolIndex = CType(1, Short)
        Me.dg.StartRijIndex = CType(1, Short)
        Me.dg.TabIndex = 7
        Me.dg.TekstBackColor = System.Drawing.Color.White
        Me.dg.TekstForeColor = System.Drawing.Color.Black
        '
        'tknRechthoek
        '
        Me.tknRechthoek.LijnColor = System.Drawing.Color.DarkBlue
        Me.tknRechthoek.LijnDikte = CType(2, Short)
        Me.tknRechthoek.Location = New System.Drawing.Point(460, 12)
        Me.tknRechthoek.Name = "tknRechthoek"
        Me.tknRechthoek.OpvullingColor = System.Drawing.Color.LightSkyBlue
        Me.tknRechthoek.Size = New System.Drawing.Size(70, 40)
        Me.tknRechthoek.Tekening = NorteBex.Teken.dtTekening.Rechthoek
        '
        'tknCirkel
        '
        Me.tknCirkel.LijnColor = System.Drawing.Color.DarkBlue
        Me.tknCirkel.LijnDikte = CType(2, Short)
        Me.tknCirkel.Location = New System.Drawing.Point(540, 12)
        Me.tknCirkel.Name = "tknCirkel"
        Me.tknCirkel.OpvullingColor = System.Drawing.Color.Khaki
        Me.tknCirkel.Size = New System.Drawing.Size(70, 40)
        Me.tknCirkel.Tekening = NorteBex.Teken.dtTekening.Cirkel
        '
        'tknPijl
        '
        Me.tknPijl.LijnColor = System.Drawing.Color.DarkBlue
        Me.tknPijl.LijnDikte = CType(2, Short)
        Me.tknPijl.Location = New System.Drawing.Point(620, 12)
        Me.tknPijl.Name = "tknPijl"
        Me.tknPijl.OpvullingColor = System.Drawing.Color.LightGreen
        Me.tknPijl.Size = New System.Drawing.Size(70, 40)
        Me.tknPijl.Tekening = NorteBex.Teken.dtTekening.PijlRechts
        '
        'tknSter
        '
        Me.tknSter.LijnColor = System.Drawing.Color.DarkBlue
        Me.tknSter.LijnDikte = CType(2, Short)
        Me.tknSter.Location = New System.Drawing.Point(700, 8)
        Me.tknSter.Name = "tknSter"
        Me.tknSter.OpvullingColor = System.Drawing.Color.Gold
        Me.tknSter.Size = New System.Drawing.Size(50, 50)
        Me.tknSter.Tekening = NorteBex.Teken.dtTekening.Ster
        '
        'tknLijn
        '
        Me.tknLijn.LijnColor = System.Drawing.Color.DarkBlue
        Me.tknLijn.LijnDikte = CType(2, Short)
        Me.tknLijn.Location = New System.Drawing.Point(460, 66)
        Me.tknLijn.Name = "tknLijn"
        Me.tknLijn.Size = New System.Drawing.Size(290, 4)
        Me.tknLijn.Tekening = NorteBex.Teken.dtTekening.LijnHorizontaal
        '
        'panTekening
        '
        Me.panTekening.BackColor = System.Drawing.Color.White
        Me.panTekening.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTekening.Location = New System.Drawing.Point(460, 80)
        Me.panTekening.Name = "panTekening"
        Me.panTekening.Size = New System.Drawing.Size(290, 90)
        Me.panTekening.TabStop = False
        '
        'lblDtDll
        '
        Me.lblDtDll.Location = New System.Drawing.Point(460, 176)
        Me.lblDtDll.Name = "lblDtDll"
        Me.lblDtDll.Size = New System.Drawing.Size(290, 44)
        '
        'rtbTekst
        '
        Me.rtbTekst.Location = New System.Drawing.Point(460, 224)
        Me.rtbTekst.Name = "rtbTekst"
        Me.rtbTekst.Size = New System.Drawing.Size(290, 80)
        Me.rtbTekst.TabIndex = 8
        Me.rtbTekst.Text = ""
        '
        'panArray
        '
        Me.panArray.AutoScroll = True
        Me.panArray.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panArray.Controls.Add(Me.inpArray0)
        Me.panArray.Location = New System.Drawing.Point(460, 310)
        Me.panArray.Name = "panArray"
        Me.panArray.Size = New System.Drawing.Size(290, 54)
        Me.panArray.TabIndex = 9
        '
        'inpArray0
        '
        Me.inpArray0.LabelNaam = "Regel :"
        Me.inpArray0.Location = New System.Drawing.Point(0, -26)
        Me.inpArray0.Name = "inpArray0"
        Me.inpArray0.TabIndex = 0
        Me.inpArray0.Tekst = ""
        Me.inpArray0.TekstBackColor = System.Drawing.SystemColors.Info
        Me.inpArray0.TekstIngave = "A-"
        Me.inpArray0.TekstLengte = CType(20, Short)
        Me.inpArray0.Visible = False
        '
        'btnMenuOnder
        '
        Me.btnMenuOnder.Location = New System.Drawing.Point(12, 376)
        Me.btnMenuOnder.Name = "btnMenuOnder"
        Me.btnMenuOnder.Size = New System.Drawing.Size(116, 27)
        Me.btnMenuOnder.TabIndex = 10
        Me.btnMenuOnder.Text = "Menu onder"
        Me.btnMenuOnder.UseVisualStyleBackColor = True
        '
        'btnMenuMidden
        '
        Me.btnMenuMidden.Location = New System.Drawing.Point(136, 376)
        Me.btnMenuMidden.Name = "btnMenuMidden"
        Me.btnMenuMidden.Size = New System.Drawing.Size(116, 27)
        Me.btnMenuMidden.TabIndex = 11
        Me.btnMenuMidden.Text = "Menu midden"
        Me.btnMenuMidden.UseVisualStyleBackColor = True
        '
        'btnVragen
        '
        Me.btnVragen.Location = New System.Drawing.Point(260, 376)
        Me.btnVragen.Name = "btnVragen"
        Me.btnVragen.Size = New System.Drawing.Size(116, 27)
        Me.btnVragen.TabIndex = 12
        Me.btnVragen.Text = "Vragen"
        Me.btnVragen.UseVisualStyleBackColor = True
        '
        'btnInputBox
        '
        Me.btnInputBox.Location = New System.Drawing.Point(384, 376)
        Me.btnInputBox.Name = "btnInputBox"
        Me.btnInputBox.Size = New System.Drawing.Size(116, 27)
        Me.btnInputBox.TabIndex = 13
        Me.btnInputBox.Text = "InputDTBox"
        Me.btnInputBox.UseVisualStyleBackColor = True
        '
        'btnPaswoord
        '
        Me.btnPaswoord.Location = New System.Drawing.Point(508, 376)
        Me.btnPaswoord.Name = "btnPaswoord"
        Me.btnPaswoord.Size = New System.Drawing.Size(116, 27)
        Me.btnPaswoord.TabIndex = 14
        Me.btnPaswoord.Text = "Paswoord"
        Me.btnPaswoord.UseVisualStyleBackColor = True
        '
        'btnMaakArray
        '
        Me.btnMaakArray.Location = New System.Drawing.Point(632, 376)
        Me.btnMaakArray.Name = "btnMaakArray"
        Me.btnMaakArray.Size = New System.Drawing.Size(116, 27)
        Me.btnMaakArray.TabIndex = 15
        Me.btnMaakArray.Text = "MaakArray"
        Me.btnMaakArray.UseVisualStyleBackColor = True
        '
        'lblUitkomst
        '
        Me.lblUitkomst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUitkomst.Location = New System.Drawing.Point(12, 412)
        Me.lblUitkomst.Name = "lblUitkomst"
        Me.lblUitkomst.Size = New System.Drawing.Size(738, 22)
        Me.lblUitkomst.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmVoorbeeld
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(764, 446)
        Me.Controls.Add(Me.inpNaam)
        Me.Controls.Add(Me.inpGetal)
        Me.Controls.Add(Me.inpNummer)
        Me.Controls.Add(Me.inpDatum)
        Me.Controls.Add(Me.inpUur)
        Me.Controls.Add(Me.inpBedrag)
        Me.Controls.Add(Me.inpGeslacht)
        Me.Controls.Add(Me.tknRechthoek)
        Me.Controls.Add(Me.tknCirkel)
        Me.Controls.Add(Me.tknPijl)
        Me.Controls.Add(Me.tknSter)
        Me.Controls.Add(Me.tknLijn)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.panTekening)
        Me.Controls.Add(Me.lblDtDll)
        Me.Controls.Add(Me.rtbTekst)
        Me.Controls.Add(Me.panArray)
        Me.Controls.Add(Me.btnMenuOnder)
        Me.Controls.Add(Me.btnMenuMidden)
        Me.Controls.Add(Me.btnVragen)
        Me.Controls.Add(Me.btnInputBox)
        Me.Controls.Add(Me.btnPaswoord)
        Me.Controls.Add(Me.btnMaakArray)
        Me.Controls.Add(Me.lblUitkomst)
        Me.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmVoorbeeld"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NorteBex voorbeeld"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panArray.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents inpNaam As NorteBex.InputDT
    Friend WithEvents inpGetal As NorteBex.InputDT
    Friend WithEvents inpNummer As NorteBex.InputDT
    Friend WithEvents inpDatum As NorteBex.InputDT
    Friend WithEvents inpUur As NorteBex.InputDT
    Friend WithEvents inpBedrag As NorteBex.InputDT
    Friend WithEvents inpGeslacht As NorteBex.InputDT
    Friend WithEvents dg As NorteBex.dtGrid
    Friend WithEvents tknRechthoek As NorteBex.Teken
    Friend WithEvents tknCirkel As NorteBex.Teken
    Friend WithEvents tknPijl As NorteBex.Teken
    Friend WithEvents tknSter As NorteBex.Teken
    Friend WithEvents tknLijn As NorteBex.Teken
    Friend WithEvents panTekening As System.Windows.Forms.Panel
    Friend WithEvents lblDtDll As System.Windows.Forms.Label
    Friend WithEvents rtbTekst As NorteBex.dtRichtTextBox.dtRichTextBox
    Friend WithEvents panArray As System.Windows.Forms.Panel
    Friend WithEvents inpArray0 As NorteBex.InputDT
    Friend WithEvents btnMenuOnder As System.Windows.Forms.Button
    Friend WithEvents btnMenuMidden As System.Windows.Forms.Button
    Friend WithEvents btnVragen As System.Windows.Forms.Button
    Friend WithEvents btnInputBox As System.Windows.Forms.Button
    Friend WithEvents btnPaswoord As System.Windows.Forms.Button
    Friend WithEvents btnMaakArray As System.Windows.Forms.Button
    Friend WithEvents lblUitkomst As System.Windows.Forms.Label
End Class
