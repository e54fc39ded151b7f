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
