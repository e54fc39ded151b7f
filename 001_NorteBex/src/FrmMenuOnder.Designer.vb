<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenuOnder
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
        Me.lblMenuNaam = New System.Windows.Forms.Label()
        Me.panKnoppen = New System.Windows.Forms.Panel()
        Me.inpKeuze = New NorteBex.InputDT()
        Me.SuspendLayout()
        '
        'lblMenuNaam
        '
        Me.lblMenuNaam.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenuNaam.Location = New System.Drawing.Point(8, 8)
        Me.lblMenuNaam.Name = "lblMenuNaam"
        Me.lblMenuNaam.Size = New System.Drawing.Size(200, 20)
        Me.lblMenuNaam.TabIndex = 2
        Me.lblMenuNaam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panKnoppen
        '
        Me.panKnoppen.Location = New System.Drawing.Point(8, 32)
        Me.panKnoppen.Name = "panKnoppen"
        Me.panKnoppen.Size = New System.Drawing.Size(200, 30)
        Me.panKnoppen.TabIndex = 1
        '
        'inpKeuze
        '
        Me.inpKeuze.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpKeuze.KeyEnterRaise = False
        Me.inpKeuze.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpKeuze.LabelNaam = "Keuze : "
        Me.inpKeuze.Location = New System.Drawing.Point(8, 66)
        Me.inpKeuze.Name = "inpKeuze"
        Me.inpKeuze.TabIndex = 0
        Me.inpKeuze.Tekst = ""
        Me.inpKeuze.TekstIngave = "1234567890"
        Me.inpKeuze.TekstLengte = 2
        Me.inpKeuze.TekstOverschrijven = False
        '
        'FrmMenuOnder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(216, 100)
        Me.Controls.Add(Me.inpKeuze)
        Me.Controls.Add(Me.panKnoppen)
        Me.Controls.Add(Me.lblMenuNaam)
        Me.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMenuOnder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Menu"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMenuNaam As System.Windows.Forms.Label
    Friend WithEvents panKnoppen As System.Windows.Forms.Panel
    Friend WithEvents inpKeuze As NorteBex.InputDT
End Class
