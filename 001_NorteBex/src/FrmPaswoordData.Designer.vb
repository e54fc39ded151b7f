<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPaswoordData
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
        Me.inpPaswoord = New NorteBex.InputDT()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnAnnuleren = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'inpPaswoord
        '
        Me.inpPaswoord.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpPaswoord.KeyEnterRaise = False
        Me.inpPaswoord.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpPaswoord.LabelNaam = "Paswoord : "
        Me.inpPaswoord.Location = New System.Drawing.Point(12, 12)
        Me.inpPaswoord.Name = "inpPaswoord"
        Me.inpPaswoord.TabIndex = 0
        Me.inpPaswoord.Tekst = ""
        Me.inpPaswoord.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpPaswoord.TekstIngave = "A-"
        Me.inpPaswoord.TekstLengte = 20
        Me.inpPaswoord.TekstOverschrijven = False
        Me.inpPaswoord.TekstPaswoord = "*"c
        Me.inpPaswoord.TekstTestIngave = True
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOK.Location = New System.Drawing.Point(120, 48)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnuleren
        '
        Me.btnAnnuleren.CausesValidation = False
        Me.btnAnnuleren.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnuleren.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAnnuleren.Location = New System.Drawing.Point(206, 48)
        Me.btnAnnuleren.Name = "btnAnnuleren"
        Me.btnAnnuleren.Size = New System.Drawing.Size(80, 25)
        Me.btnAnnuleren.TabIndex = 2
        Me.btnAnnuleren.Text = "Annuleren"
        Me.btnAnnuleren.UseVisualStyleBackColor = True
        '
        'FrmPaswoordData
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnAnnuleren
        Me.ClientSize = New System.Drawing.Size(298, 84)
        Me.Controls.Add(Me.btnAnnuleren)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.inpPaswoord)
        Me.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPaswoordData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Paswoord"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents inpPaswoord As NorteBex.InputDT
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnuleren As System.Windows.Forms.Button
End Class
