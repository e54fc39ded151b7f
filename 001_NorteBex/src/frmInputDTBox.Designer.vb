<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputDTBox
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.InputDT1 = New NorteBex.InputDT()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOK.Location = New System.Drawing.Point(141, 61)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(38, 25)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'InputDT1
        '
        Me.InputDT1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InputDT1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputDT1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.InputDT1.KeyEnterRaise = True
        Me.InputDT1.LabelBackColor = System.Drawing.SystemColors.Control
        Me.InputDT1.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.InputDT1.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputDT1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.InputDT1.LabelNaam = "Naam :"
        Me.InputDT1.Location = New System.Drawing.Point(12, 61)
        Me.InputDT1.Name = "InputDT1"
        Me.InputDT1.Size = New System.Drawing.Size(108, 26)
        Me.InputDT1.TabIndex = 0
        Me.InputDT1.Tekst = ""
        Me.InputDT1.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.InputDT1.TekstBackColor = System.Drawing.SystemColors.Window
        Me.InputDT1.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.InputDT1.TekstEditColor = System.Drawing.Color.Black
        Me.InputDT1.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputDT1.TekstForeColor = System.Drawing.Color.Black
        Me.InputDT1.TekstIngave = "A-"
        Me.InputDT1.TekstLengte = 5
        Me.InputDT1.TekstOverschrijven = True
        Me.InputDT1.TekstTestIngave = True
        '
        'lblPrompt
        '
        Me.lblPrompt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrompt.AutoSize = True
        Me.lblPrompt.Location = New System.Drawing.Point(14, 9)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(49, 15)
        Me.lblPrompt.TabIndex = 67
        Me.lblPrompt.Text = "Prompt"
        '
        'frmInputDTBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.InputDT1)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInputDTBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "InputDTBox"
        ' After the title: Mono keeps the outer size when the title bar appears, which would cut off
        ' the bottom of the client area.
        Me.ClientSize = New System.Drawing.Size(188, 92)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents InputDT1 As NorteBex.InputDT
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
End Class
