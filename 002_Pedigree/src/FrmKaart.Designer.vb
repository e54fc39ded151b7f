<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKaart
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
        Me.inpTekst0 = New NorteBex.InputDT()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.panTekst = New System.Windows.Forms.Panel()
        Me.panTekst.SuspendLayout()
        Me.SuspendLayout()
        '
        'inpTekst0
        '
        Me.inpTekst0.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst0.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpTekst0.KeyEnterRaise = False
        Me.inpTekst0.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpTekst0.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekst0.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst0.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpTekst0.LabelNaam = ""
        Me.inpTekst0.Location = New System.Drawing.Point(3, 13)
        Me.inpTekst0.Name = "inpTekst0"
        Me.inpTekst0.Size = New System.Drawing.Size(400, 20)
        Me.inpTekst0.TabIndex = 0
        Me.inpTekst0.Tekst = "1234567890123456789012345678901234567890"
        Me.inpTekst0.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpTekst0.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpTekst0.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpTekst0.TekstEditColor = System.Drawing.Color.Black
        Me.inpTekst0.TekstEnabled = True
        Me.inpTekst0.TekstFont = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTekst0.TekstForeColor = System.Drawing.Color.Black
        Me.inpTekst0.TekstIngave = "A-"
        Me.inpTekst0.TekstLengte = CType(40, Short)
        Me.inpTekst0.TekstOverschrijven = True
        Me.inpTekst0.TekstTestIngave = True
        Me.inpTekst0.Visible = False
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOK.Location = New System.Drawing.Point(241, 435)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'panTekst
        '
        Me.panTekst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTekst.Controls.Add(Me.inpTekst0)
        Me.panTekst.Location = New System.Drawing.Point(12, 12)
        Me.panTekst.Name = "panTekst"
        Me.panTekst.Size = New System.Drawing.Size(328, 414)
        Me.panTekst.TabIndex = 0
        '
        'FrmKaart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(352, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.panTekst)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmKaart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Info"
        Me.panTekst.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents inpTekst0 As NorteBex.InputDT
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents panTekst As System.Windows.Forms.Panel
End Class
