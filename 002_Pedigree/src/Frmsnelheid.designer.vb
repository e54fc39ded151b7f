<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSnelheid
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
        Me.btnLosplaats = New System.Windows.Forms.Button()
        Me.inpAfstand = New NorteBex.InputDT()
        Me.inpLostijd = New NorteBex.InputDT()
        Me.btnAfdruk = New System.Windows.Forms.Button()
        Me.Dg = New NorteBex.dtGrid()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnEinde = New System.Windows.Forms.Button()
        CType(Me.Dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnLosplaats
        '
        Me.btnLosplaats.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnLosplaats.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLosplaats.ForeColor = System.Drawing.Color.Blue
        Me.btnLosplaats.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLosplaats.Location = New System.Drawing.Point(0, 0)
        Me.btnLosplaats.Name = "btnLosplaats"
        Me.btnLosplaats.Size = New System.Drawing.Size(319, 27)
        Me.btnLosplaats.TabIndex = 0
        Me.btnLosplaats.Text = "Losplaats"
        Me.btnLosplaats.UseVisualStyleBackColor = True
        '
        'inpAfstand
        '
        Me.inpAfstand.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpAfstand.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpAfstand.KeyEnterRaise = True
        Me.inpAfstand.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpAfstand.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpAfstand.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpAfstand.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpAfstand.LabelNaam = "Afstand :"
        Me.inpAfstand.Location = New System.Drawing.Point(12, 52)
        Me.inpAfstand.Name = "inpAfstand"
        Me.inpAfstand.Size = New System.Drawing.Size(147, 26)
        Me.inpAfstand.TabIndex = 1
        Me.inpAfstand.Tekst = ""
        Me.inpAfstand.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpAfstand.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpAfstand.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpAfstand.TekstEditColor = System.Drawing.Color.Black
        Me.inpAfstand.TekstEnabled = True
        Me.inpAfstand.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpAfstand.TekstForeColor = System.Drawing.Color.Black
        Me.inpAfstand.TekstIngave = "1234567890"
        Me.inpAfstand.TekstLengte = CType(7, Short)
        Me.inpAfstand.TekstOverschrijven = True
        Me.inpAfstand.TekstTestIngave = True
        '
        'inpLostijd
        '
        Me.inpLostijd.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLostijd.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpLostijd.KeyEnterRaise = True
        Me.inpLostijd.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpLostijd.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpLostijd.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLostijd.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpLostijd.LabelNaam = "Lostijd :"
        Me.inpLostijd.Location = New System.Drawing.Point(12, 81)
        Me.inpLostijd.Name = "inpLostijd"
        Me.inpLostijd.Size = New System.Drawing.Size(129, 26)
        Me.inpLostijd.TabIndex = 2
        Me.inpLostijd.Tekst = "8.00"
        Me.inpLostijd.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpLostijd.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpLostijd.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpLostijd.TekstEditColor = System.Drawing.Color.Black
        Me.inpLostijd.TekstEnabled = True
        Me.inpLostijd.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpLostijd.TekstForeColor = System.Drawing.Color.Black
        Me.inpLostijd.TekstIngave = "U-"
        Me.inpLostijd.TekstLengte = CType(5, Short)
        Me.inpLostijd.TekstOverschrijven = True
        Me.inpLostijd.TekstTestIngave = True
        '
        'btnAfdruk
        '
        Me.btnAfdruk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAfdruk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAfdruk.Location = New System.Drawing.Point(218, 289)
        Me.btnAfdruk.Name = "btnAfdruk"
        Me.btnAfdruk.Size = New System.Drawing.Size(94, 27)
        Me.btnAfdruk.TabIndex = 4
        Me.btnAfdruk.Text = "Afdruk"
        Me.btnAfdruk.UseVisualStyleBackColor = True
        '
        'Dg
        '
        Me.Dg.AutoNummering = True
        Me.Dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dg.EnterTab = True
        Me.Dg.FitLaatsteKolom = True
        Me.Dg.GridFont = New System.Drawing.Font("Courier New", 9.0!)
        Me.Dg.Location = New System.Drawing.Point(12, 113)
        Me.Dg.Name = "Dg"
        Me.Dg.RaiseByBlanco = False
        Me.Dg.Size = New System.Drawing.Size(197, 306)
        Me.Dg.Sorteerbaar = False
        Me.Dg.StartKolIndex = 1
        Me.Dg.StartRijIndex = 1
        Me.Dg.TabIndex = 3
        Me.Dg.TekstBackColor = System.Drawing.Color.White
        Me.Dg.TekstForeColor = System.Drawing.Color.Black
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.lijstbesta1
        Me.PictureBox1.Location = New System.Drawing.Point(218, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(87, 95)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'btnEinde
        '
        Me.btnEinde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEinde.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEinde.Location = New System.Drawing.Point(218, 390)
        Me.btnEinde.Name = "btnEinde"
        Me.btnEinde.Size = New System.Drawing.Size(94, 27)
        Me.btnEinde.TabIndex = 6
        Me.btnEinde.Text = "Afdruk"
        Me.btnEinde.UseVisualStyleBackColor = True
        '
        'FrmSnelheid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.btnEinde)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Dg)
        Me.Controls.Add(Me.btnAfdruk)
        Me.Controls.Add(Me.inpLostijd)
        Me.Controls.Add(Me.inpAfstand)
        Me.Controls.Add(Me.btnLosplaats)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSnelheid"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Uitreken snelheid"
        ' After the title: Mono keeps the outer size when the title bar appears, which would cut off
        ' the bottom of the client area.
        Me.ClientSize = New System.Drawing.Size(319, 427)
        CType(Me.Dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnLosplaats As Button
    Friend WithEvents inpAfstand As NorteBex.InputDT
    Friend WithEvents inpLostijd As NorteBex.InputDT
    Friend WithEvents btnAfdruk As Button
    Friend WithEvents Dg As NorteBex.dtGrid
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnEinde As Button
End Class
