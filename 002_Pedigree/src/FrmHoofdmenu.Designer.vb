<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmHoofdmenu
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Every control field below stays Nothing until InitializeComponent runs, so any setup that
    ''' uses them must follow this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally runs the base Dispose even if disposing the components throws, so the form
        ' itself is still disposed.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized and must not be touched.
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpenenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedigreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WedstrijdenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RapportenWedstrijdenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdressenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LosplaatsenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KweekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KoppelDatumToolStripMeniItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EindeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LijstenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuivenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HoklijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JongenUitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuivenPerJaartalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WedstrijdenLijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BehaaldePrijzenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BehaaldeGelprijzenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BesteDuivenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VrijeLijstenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrijzenNationaleWedstrijdenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrijzenPerDuifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuttigeprogrammasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupGegevensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreGegevensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConversieBestandenVorigeVersieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.NazichtBestandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.WijzigenDataFolderToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecuperatieBestandenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemExportDuiven = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemImportDuiven = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pic = New System.Windows.Forms.PictureBox()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderZoeker = New System.Windows.Forms.FolderBrowserDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenenToolStripMenuItem, Me.LijstenToolStripMenuItem, Me.NuttigeprogrammasToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'OpenenToolStripMenuItem
        '
        Me.OpenenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PedigreeToolStripMenuItem, Me.WedstrijdenToolStripMenuItem, Me.RapportenWedstrijdenToolStripMenuItem, Me.AdressenToolStripMenuItem, Me.LosplaatsenToolStripMenuItem, Me.KweekToolStripMenuItem, Me.KoppelDatumToolStripMeniItem, Me.ToolStripMenuItem1, Me.EindeToolStripMenuItem})
        Me.OpenenToolStripMenuItem.Name = "OpenenToolStripMenuItem"
        Me.OpenenToolStripMenuItem.Text = "Openen"
        '
        'PedigreeToolStripMenuItem
        '
        Me.PedigreeToolStripMenuItem.Name = "PedigreeToolStripMenuItem"
        Me.PedigreeToolStripMenuItem.Text = "Pedigree"
        '
        'WedstrijdenToolStripMenuItem
        '
        Me.WedstrijdenToolStripMenuItem.Enabled = False
        Me.WedstrijdenToolStripMenuItem.Name = "WedstrijdenToolStripMenuItem"
        Me.WedstrijdenToolStripMenuItem.Text = "Wedstrijden"
        '
        'RapportenWedstrijdenToolStripMenuItem
        '
        Me.RapportenWedstrijdenToolStripMenuItem.Enabled = False
        Me.RapportenWedstrijdenToolStripMenuItem.Name = "RapportenWedstrijdenToolStripMenuItem"
        Me.RapportenWedstrijdenToolStripMenuItem.Text = "Rapporten wedstrijden"
        '
        'AdressenToolStripMenuItem
        '
        Me.AdressenToolStripMenuItem.Name = "AdressenToolStripMenuItem"
        Me.AdressenToolStripMenuItem.Text = "Adressen"
        '
        'LosplaatsenToolStripMenuItem
        '
        Me.LosplaatsenToolStripMenuItem.Name = "LosplaatsenToolStripMenuItem"
        Me.LosplaatsenToolStripMenuItem.Text = "Losplaatsen"
        '
        'KweekToolStripMenuItem
        '
        Me.KweekToolStripMenuItem.Name = "KweekToolStripMenuItem"
        Me.KweekToolStripMenuItem.Text = "Kweek"
        '
        'KoppelDatumToolStripMeniItem
        '
        Me.KoppelDatumToolStripMeniItem.Enabled = False
        Me.KoppelDatumToolStripMeniItem.Name = "KoppelDatumToolStripMeniItem"
        Me.KoppelDatumToolStripMeniItem.Text = "Koppel datum"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'EindeToolStripMenuItem
        '
        Me.EindeToolStripMenuItem.Name = "EindeToolStripMenuItem"
        Me.EindeToolStripMenuItem.Text = "Einde"
        '
        'LijstenToolStripMenuItem
        '
        Me.LijstenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DuivenToolStripMenuItem, Me.HoklijstToolStripMenuItem, Me.JongenUitToolStripMenuItem, Me.DuivenPerJaartalToolStripMenuItem, Me.WedstrijdenLijstToolStripMenuItem, Me.BehaaldePrijzenToolStripMenuItem, Me.BehaaldeGelprijzenToolStripMenuItem, Me.BesteDuivenToolStripMenuItem, Me.VrijeLijstenToolStripMenuItem, Me.PrijzenNationaleWedstrijdenToolStripMenuItem, Me.PrijzenPerDuifToolStripMenuItem})
        Me.LijstenToolStripMenuItem.Name = "LijstenToolStripMenuItem"
        Me.LijstenToolStripMenuItem.Text = "Lijsten"
        '
        'DuivenToolStripMenuItem
        '
        Me.DuivenToolStripMenuItem.Name = "DuivenToolStripMenuItem"
        Me.DuivenToolStripMenuItem.Text = "Duiven"
        '
        'HoklijstToolStripMenuItem
        '
        Me.HoklijstToolStripMenuItem.Enabled = False
        Me.HoklijstToolStripMenuItem.Name = "HoklijstToolStripMenuItem"
        Me.HoklijstToolStripMenuItem.Text = "Hoklijst"
        '
        'JongenUitToolStripMenuItem
        '
        Me.JongenUitToolStripMenuItem.Enabled = False
        Me.JongenUitToolStripMenuItem.Name = "JongenUitToolStripMenuItem"
        Me.JongenUitToolStripMenuItem.Text = "Jongen uit"
        '
        'DuivenPerJaartalToolStripMenuItem
        '
        Me.DuivenPerJaartalToolStripMenuItem.Enabled = False
        Me.DuivenPerJaartalToolStripMenuItem.Name = "DuivenPerJaartalToolStripMenuItem"
        Me.DuivenPerJaartalToolStripMenuItem.Text = "Duiven per jaartal"
        '
        'WedstrijdenLijstToolStripMenuItem
        '
        Me.WedstrijdenLijstToolStripMenuItem.Name = "WedstrijdenLijstToolStripMenuItem"
        Me.WedstrijdenLijstToolStripMenuItem.Text = "Wedstrijden"
        '
        'BehaaldePrijzenToolStripMenuItem
        '
        Me.BehaaldePrijzenToolStripMenuItem.Enabled = False
        Me.BehaaldePrijzenToolStripMenuItem.Name = "BehaaldePrijzenToolStripMenuItem"
        Me.BehaaldePrijzenToolStripMenuItem.Text = "Behaalde prijzen"
        '
        'BehaaldeGelprijzenToolStripMenuItem
        '
        Me.BehaaldeGelprijzenToolStripMenuItem.Enabled = False
        Me.BehaaldeGelprijzenToolStripMenuItem.Name = "BehaaldeGelprijzenToolStripMenuItem"
        Me.BehaaldeGelprijzenToolStripMenuItem.Text = "Behaalde geldprijzen"
        '
        'BesteDuivenToolStripMenuItem
        '
        Me.BesteDuivenToolStripMenuItem.Enabled = False
        Me.BesteDuivenToolStripMenuItem.Name = "BesteDuivenToolStripMenuItem"
        Me.BesteDuivenToolStripMenuItem.Text = "Beste duiven"
        '
        'VrijeLijstenToolStripMenuItem
        '
        Me.VrijeLijstenToolStripMenuItem.Enabled = False
        Me.VrijeLijstenToolStripMenuItem.Name = "VrijeLijstenToolStripMenuItem"
        Me.VrijeLijstenToolStripMenuItem.Text = "Vrije lijsten"
        '
        'PrijzenNationaleWedstrijdenToolStripMenuItem
        '
        Me.PrijzenNationaleWedstrijdenToolStripMenuItem.Enabled = False
        Me.PrijzenNationaleWedstrijdenToolStripMenuItem.Name = "PrijzenNationaleWedstrijdenToolStripMenuItem"
        Me.PrijzenNationaleWedstrijdenToolStripMenuItem.Text = "Prijzen nationale wedstrijden"
        '
        'PrijzenPerDuifToolStripMenuItem
        '
        Me.PrijzenPerDuifToolStripMenuItem.Name = "PrijzenPerDuifToolStripMenuItem"
        Me.PrijzenPerDuifToolStripMenuItem.Text = "Prijzen per duif"
        '
        'NuttigeprogrammasToolStripMenuItem
        '
        Me.NuttigeprogrammasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParametersToolStripMenuItem, Me.ToolStripMenuItem2, Me.BackupGegevensToolStripMenuItem, Me.RestoreGegevensToolStripMenuItem, Me.ToolStripMenuItem3, Me.ConversieBestandenVorigeVersieToolStripMenuItem, Me.ToolStripMenuItem5, Me.NazichtBestandToolStripMenuItem, Me.ToolStripSeparator1, Me.WijzigenDataFolderToolStripMenuItem4, Me.RecuperatieBestandenToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItemExportDuiven, Me.ToolStripMenuItemImportDuiven})
        Me.NuttigeprogrammasToolStripMenuItem.Name = "NuttigeprogrammasToolStripMenuItem"
        Me.NuttigeprogrammasToolStripMenuItem.Text = "Nuttige programma's"
        '
        'ParametersToolStripMenuItem
        '
        Me.ParametersToolStripMenuItem.Name = "ParametersToolStripMenuItem"
        Me.ParametersToolStripMenuItem.Text = "Parameters"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'BackupGegevensToolStripMenuItem
        '
        Me.BackupGegevensToolStripMenuItem.Name = "BackupGegevensToolStripMenuItem"
        Me.BackupGegevensToolStripMenuItem.Text = "Backup gegevens"
        '
        'RestoreGegevensToolStripMenuItem
        '
        Me.RestoreGegevensToolStripMenuItem.Name = "RestoreGegevensToolStripMenuItem"
        Me.RestoreGegevensToolStripMenuItem.Text = "Restore gegevens"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ConversieBestandenVorigeVersieToolStripMenuItem
        '
        Me.ConversieBestandenVorigeVersieToolStripMenuItem.Name = "ConversieBestandenVorigeVersieToolStripMenuItem"
        Me.ConversieBestandenVorigeVersieToolStripMenuItem.Text = "Conversie bestanden vorige versie"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'NazichtBestandToolStripMenuItem
        '
        Me.NazichtBestandToolStripMenuItem.Name = "NazichtBestandToolStripMenuItem"
        Me.NazichtBestandToolStripMenuItem.Text = "Nazicht bestand"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'WijzigenDataFolderToolStripMenuItem4
        '
        Me.WijzigenDataFolderToolStripMenuItem4.Name = "WijzigenDataFolderToolStripMenuItem4"
        Me.WijzigenDataFolderToolStripMenuItem4.Text = "Wijzigen data folder"
        '
        'RecuperatieBestandenToolStripMenuItem
        '
        Me.RecuperatieBestandenToolStripMenuItem.Enabled = False
        Me.RecuperatieBestandenToolStripMenuItem.Name = "RecuperatieBestandenToolStripMenuItem"
        Me.RecuperatieBestandenToolStripMenuItem.Text = "Recuperatie bestanden"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripMenuItemExportDuiven
        '
        Me.ToolStripMenuItemExportDuiven.Name = "ToolStripMenuItemExportDuiven"
        Me.ToolStripMenuItemExportDuiven.Text = "Export duiven"
        '
        'ToolStripMenuItemImportDuiven
        '
        Me.ToolStripMenuItemImportDuiven.Name = "ToolStripMenuItemImportDuiven"
        Me.ToolStripMenuItemImportDuiven.Text = "Import duiven"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.InfoToolStripMenuItem, Me.ToolStripMenuUpdate})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Enabled = False
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'ToolStripMenuUpdate
        '
        Me.ToolStripMenuUpdate.Enabled = False
        Me.ToolStripMenuUpdate.Name = "ToolStripMenuUpdate"
        Me.ToolStripMenuUpdate.Text = "Update"
        '
        'Pic
        '
        Me.Pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pic.Location = New System.Drawing.Point(0, 24)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(800, 504)
        Me.Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic.TabIndex = 1
        Me.Pic.TabStop = False
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 528)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip.TabIndex = 2
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'dg
        '
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Location = New System.Drawing.Point(12, 70)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(240, 150)
        Me.dg.TabIndex = 4
        Me.dg.Visible = False
        '
        'lblUpdate
        '
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(12, 230)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(0, 13)
        Me.lblUpdate.TabIndex = 5
        Me.lblUpdate.Visible = False
        '
        'FrmHoofdmenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 550)
        Me.Controls.Add(Me.lblUpdate)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Pic)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmHoofdmenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedigree"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields by name; assigning a new object to a
    ''' field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OpenenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PedigreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WedstrijdenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RapportenWedstrijdenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdressenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LosplaatsenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KweekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EindeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LijstenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuivenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HoklijstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JongenUitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuivenPerJaartalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WedstrijdenLijstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BehaaldePrijzenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BehaaldeGelprijzenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BesteDuivenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuttigeprogrammasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackupGegevensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreGegevensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConversieBestandenVorigeVersieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NazichtBestandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents KoppelDatumToolStripMeniItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WijzigenDataFolderToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderZoeker As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents VrijeLijstenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents PrijzenNationaleWedstrijdenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecuperatieBestandenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemExportDuiven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemImportDuiven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrijzenPerDuifToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem


#End Region
    ''' <summary>
    ''' This provider is separate from HelpProvider1 and is not added to components, so the Dispose
    ''' override never releases it.
    ''' </summary>
    Dim help As HelpProvider = New HelpProvider
    ''' <summary>
    ''' VB gives the upper bound, not the length, so this holds 101 strings, indexes 0 to 100; Dim
    ''' at class level makes it Private.
    ''' </summary>
    Dim Taal(100) As String
End Class
