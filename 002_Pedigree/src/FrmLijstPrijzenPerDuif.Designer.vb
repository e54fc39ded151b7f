<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLijstPrijzenPerDuif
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
        Me.cbbRingnummers = New System.Windows.Forms.ComboBox()
        Me.btnEinde = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbbRingnummers
        '
        Me.cbbRingnummers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbbRingnummers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbRingnummers.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbbRingnummers.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbRingnummers.FormattingEnabled = True
        Me.cbbRingnummers.Location = New System.Drawing.Point(8, 23)
        Me.cbbRingnummers.Name = "cbbRingnummers"
        Me.cbbRingnummers.Size = New System.Drawing.Size(352, 24)
        Me.cbbRingnummers.TabIndex = 123
        '
        'btnEinde
        '
        Me.btnEinde.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEinde.Location = New System.Drawing.Point(260, 70)
        Me.btnEinde.Name = "btnEinde"
        Me.btnEinde.Size = New System.Drawing.Size(100, 26)
        Me.btnEinde.TabIndex = 124
        Me.btnEinde.Text = "Einde"
        Me.btnEinde.UseVisualStyleBackColor = True
        '
        'FrmLijstPrijzenPerDuif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 108)
        Me.Controls.Add(Me.btnEinde)
        Me.Controls.Add(Me.cbbRingnummers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLijstPrijzenPerDuif"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmPrijzenPerDuif"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbbRingnummers As System.Windows.Forms.ComboBox
    Friend WithEvents btnEinde As System.Windows.Forms.Button
End Class
