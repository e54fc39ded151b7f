<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVragenDll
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
        Me.panVragen = New System.Windows.Forms.Panel()
        Me.inpVraag0 = New NorteBex.InputDT()
        Me.btnKnop1 = New System.Windows.Forms.Button()
        Me.btnKnop2 = New System.Windows.Forms.Button()
        Me.btnKnop3 = New System.Windows.Forms.Button()
        Me.panVragen.SuspendLayout()
        Me.SuspendLayout()
        '
        'panVragen
        '
        Me.panVragen.Controls.Add(Me.inpVraag0)
        Me.panVragen.Location = New System.Drawing.Point(8, 8)
        Me.panVragen.Name = "panVragen"
        Me.panVragen.Size = New System.Drawing.Size(300, 30)
        Me.panVragen.TabIndex = 0
        '
        'inpVraag0
        '
        Me.inpVraag0.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpVraag0.KeyEnterRaise = True
        Me.inpVraag0.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpVraag0.LabelNaam = "Vraag :"
        Me.inpVraag0.Location = New System.Drawing.Point(0, -26)
        Me.inpVraag0.Name = "inpVraag0"
        Me.inpVraag0.TabIndex = 0
        Me.inpVraag0.Tekst = ""
        Me.inpVraag0.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpVraag0.TekstIngave = "A-"
        Me.inpVraag0.TekstLengte = 30
        Me.inpVraag0.TekstOverschrijven = True
        Me.inpVraag0.TekstTestIngave = True
        Me.inpVraag0.Visible = False
        '
        'btnKnop1
        '
        Me.btnKnop1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKnop1.Location = New System.Drawing.Point(8, 46)
        Me.btnKnop1.Name = "btnKnop1"
        Me.btnKnop1.Size = New System.Drawing.Size(94, 25)
        Me.btnKnop1.TabIndex = 2
        Me.btnKnop1.Text = "Wijzigen"
        Me.btnKnop1.UseVisualStyleBackColor = True
        '
        'btnKnop2
        '
        Me.btnKnop2.CausesValidation = False
        Me.btnKnop2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnKnop2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKnop2.Location = New System.Drawing.Point(108, 46)
        Me.btnKnop2.Name = "btnKnop2"
        Me.btnKnop2.Size = New System.Drawing.Size(94, 25)
        Me.btnKnop2.TabIndex = 3
        Me.btnKnop2.Text = "Annuleren"
        Me.btnKnop2.UseVisualStyleBackColor = True
        '
        'btnKnop3
        '
        Me.btnKnop3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKnop3.Location = New System.Drawing.Point(208, 46)
        Me.btnKnop3.Name = "btnKnop3"
        Me.btnKnop3.Size = New System.Drawing.Size(94, 25)
        Me.btnKnop3.TabIndex = 1
        Me.btnKnop3.Text = "OK"
        Me.btnKnop3.UseVisualStyleBackColor = True
        '
        'FrmVragenDll
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnKnop2
        Me.ClientSize = New System.Drawing.Size(316, 80)
        Me.Controls.Add(Me.btnKnop3)
        Me.Controls.Add(Me.btnKnop2)
        Me.Controls.Add(Me.btnKnop1)
        Me.Controls.Add(Me.panVragen)
        Me.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVragenDll"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vragen"
        Me.panVragen.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panVragen As System.Windows.Forms.Panel
    Friend WithEvents inpVraag0 As NorteBex.InputDT
    Friend WithEvents btnKnop1 As System.Windows.Forms.Button
    Friend WithEvents btnKnop2 As System.Windows.Forms.Button
    Friend WithEvents btnKnop3 As System.Windows.Forms.Button
End Class
