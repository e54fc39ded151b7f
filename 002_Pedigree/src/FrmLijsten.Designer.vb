<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLijsten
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
        Me.btnAfdruk = New System.Windows.Forms.Button()
        Me.chkList = New System.Windows.Forms.CheckedListBox()
        Me.chkLandschap = New System.Windows.Forms.CheckBox()
        Me.chkSelectie = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDubbeldruk = New System.Windows.Forms.CheckBox()
        Me.grpFilter = New System.Windows.Forms.GroupBox()
        Me.Teken1 = New NorteBex.Teken()
        Me.btnFilterOK = New System.Windows.Forms.Button()
        Me.inpFilterEinde = New NorteBex.InputDT()
        Me.inpFilterBegin = New NorteBex.InputDT()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.grpFilter.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAfdruk
        '
        Me.btnAfdruk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAfdruk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAfdruk.Location = New System.Drawing.Point(7, 94)
        Me.btnAfdruk.Name = "btnAfdruk"
        Me.btnAfdruk.Size = New System.Drawing.Size(133, 28)
        Me.btnAfdruk.TabIndex = 18
        Me.btnAfdruk.Text = "Afdruk"
        Me.btnAfdruk.UseVisualStyleBackColor = True
        '
        'chkList
        '
        Me.chkList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkList.FormattingEnabled = True
        Me.chkList.Location = New System.Drawing.Point(813, 6)
        Me.chkList.Name = "chkList"
        Me.chkList.Size = New System.Drawing.Size(148, 349)
        Me.chkList.TabIndex = 41
        '
        'chkLandschap
        '
        Me.chkLandschap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLandschap.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLandschap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkLandschap.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLandschap.Location = New System.Drawing.Point(9, 19)
        Me.chkLandschap.Name = "chkLandschap"
        Me.chkLandschap.Size = New System.Drawing.Size(133, 19)
        Me.chkLandschap.TabIndex = 42
        Me.chkLandschap.Text = "Landscape"
        Me.chkLandschap.UseVisualStyleBackColor = True
        '
        'chkSelectie
        '
        Me.chkSelectie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSelectie.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSelectie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSelectie.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectie.Location = New System.Drawing.Point(9, 69)
        Me.chkSelectie.Name = "chkSelectie"
        Me.chkSelectie.Size = New System.Drawing.Size(133, 19)
        Me.chkSelectie.TabIndex = 43
        Me.chkSelectie.Text = "Enkel selectie"
        Me.chkSelectie.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkDubbeldruk)
        Me.GroupBox1.Controls.Add(Me.chkSelectie)
        Me.GroupBox1.Controls.Add(Me.btnAfdruk)
        Me.GroupBox1.Controls.Add(Me.chkLandschap)
        Me.GroupBox1.Location = New System.Drawing.Point(813, 377)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(148, 130)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Afdrukken"
        '
        'chkDubbeldruk
        '
        Me.chkDubbeldruk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDubbeldruk.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDubbeldruk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDubbeldruk.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDubbeldruk.Location = New System.Drawing.Point(9, 44)
        Me.chkDubbeldruk.Name = "chkDubbeldruk"
        Me.chkDubbeldruk.Size = New System.Drawing.Size(133, 19)
        Me.chkDubbeldruk.TabIndex = 45
        Me.chkDubbeldruk.Text = "Dubbeldruk"
        Me.chkDubbeldruk.UseVisualStyleBackColor = True
        '
        'grpFilter
        '
        Me.grpFilter.Controls.Add(Me.Teken1)
        Me.grpFilter.Controls.Add(Me.btnFilterOK)
        Me.grpFilter.Controls.Add(Me.inpFilterEinde)
        Me.grpFilter.Controls.Add(Me.inpFilterBegin)
        Me.grpFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFilter.Location = New System.Drawing.Point(247, 109)
        Me.grpFilter.Name = "grpFilter"
        Me.grpFilter.Size = New System.Drawing.Size(268, 112)
        Me.grpFilter.TabIndex = 45
        Me.grpFilter.TabStop = False
        Me.grpFilter.Text = "Filter"
        Me.grpFilter.Visible = False
        '
        'Teken1
        '
        Me.Teken1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Teken1.AutoSize = True
        Me.Teken1.BackColor = System.Drawing.Color.Transparent
        Me.Teken1.LijnColor = System.Drawing.Color.Black
        Me.Teken1.LijnDikte = CType(2, Short)
        Me.Teken1.Location = New System.Drawing.Point(0, 75)
        Me.Teken1.Margin = New System.Windows.Forms.Padding(4)
        Me.Teken1.Name = "Teken1"
        Me.Teken1.OpvullingColor = System.Drawing.Color.Empty
        Me.Teken1.Size = New System.Drawing.Size(400, 2)
        Me.Teken1.TabIndex = 3
        Me.Teken1.Tekening = NorteBex.Teken.dtTekening.LijnHorizontaal
        '
        'btnFilterOK
        '
        Me.btnFilterOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilterOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFilterOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilterOK.Location = New System.Drawing.Point(215, 82)
        Me.btnFilterOK.Name = "btnFilterOK"
        Me.btnFilterOK.Size = New System.Drawing.Size(40, 22)
        Me.btnFilterOK.TabIndex = 2
        Me.btnFilterOK.Text = "OK"
        Me.btnFilterOK.UseVisualStyleBackColor = True
        '
        'inpFilterEinde
        '
        Me.inpFilterEinde.AutoReSize = True
        Me.inpFilterEinde.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpFilterEinde.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpFilterEinde.KeyEnterRaise = True
        Me.inpFilterEinde.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpFilterEinde.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpFilterEinde.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpFilterEinde.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpFilterEinde.LabelNaam = "Einde :"
        Me.inpFilterEinde.Location = New System.Drawing.Point(12, 46)
        Me.inpFilterEinde.Name = "inpFilterEinde"
        Me.inpFilterEinde.Size = New System.Drawing.Size(213, 26)
        Me.inpFilterEinde.TabIndex = 1
        Me.inpFilterEinde.Tekst = ""
        Me.inpFilterEinde.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpFilterEinde.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpFilterEinde.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpFilterEinde.TekstEditColor = System.Drawing.Color.Black
        Me.inpFilterEinde.TekstEnabled = True
        Me.inpFilterEinde.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpFilterEinde.TekstForeColor = System.Drawing.Color.Black
        Me.inpFilterEinde.TekstIngave = "A-"
        Me.inpFilterEinde.TekstLengte = CType(20, Short)
        Me.inpFilterEinde.TekstOverschrijven = True
        Me.inpFilterEinde.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpFilterEinde.TekstTestIngave = True
        '
        'inpFilterBegin
        '
        Me.inpFilterBegin.AutoReSize = True
        Me.inpFilterBegin.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpFilterBegin.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.inpFilterBegin.KeyEnterRaise = True
        Me.inpFilterBegin.LabelBackColor = System.Drawing.SystemColors.Control
        Me.inpFilterBegin.LabelBorderStyle = NorteBex.InputDT.dtBorderConstant.None
        Me.inpFilterBegin.LabelFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpFilterBegin.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.inpFilterBegin.LabelNaam = "Begin :"
        Me.inpFilterBegin.Location = New System.Drawing.Point(12, 19)
        Me.inpFilterBegin.Name = "inpFilterBegin"
        Me.inpFilterBegin.Size = New System.Drawing.Size(213, 26)
        Me.inpFilterBegin.TabIndex = 0
        Me.inpFilterBegin.Tekst = ""
        Me.inpFilterBegin.TekstAlignment = NorteBex.InputDT.dtTekstAlignment.Links
        Me.inpFilterBegin.TekstBackColor = System.Drawing.SystemColors.Window
        Me.inpFilterBegin.TekstBorderStyle = NorteBex.InputDT.dtBorderConstant.FixedSingle
        Me.inpFilterBegin.TekstEditColor = System.Drawing.Color.Black
        Me.inpFilterBegin.TekstEnabled = True
        Me.inpFilterBegin.TekstFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpFilterBegin.TekstForeColor = System.Drawing.Color.Black
        Me.inpFilterBegin.TekstIngave = "A-"
        Me.inpFilterBegin.TekstLengte = CType(20, Short)
        Me.inpFilterBegin.TekstOverschrijven = True
        Me.inpFilterBegin.TekstPaswoord = Global.Microsoft.VisualBasic.ChrW(0)
        Me.inpFilterBegin.TekstTestIngave = True
        '
        'dg
        '
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Location = New System.Drawing.Point(12, 6)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(795, 501)
        Me.dg.TabIndex = 46
        '
        'FrmLijsten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(973, 519)
        Me.Controls.Add(Me.grpFilter)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkList)
        Me.Controls.Add(Me.dg)
        Me.MinimizeBox = False
        Me.Name = "FrmLijsten"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "(Lijsten 1.0)"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpFilter.ResumeLayout(False)
        Me.grpFilter.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAfdruk As Button
    Friend WithEvents chkList As CheckedListBox
    Friend WithEvents chkLandschap As CheckBox
    Friend WithEvents chkSelectie As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkDubbeldruk As CheckBox
    Friend WithEvents grpFilter As GroupBox
    Friend WithEvents Teken1 As NorteBex.Teken
    Friend WithEvents btnFilterOK As Button
    Friend WithEvents inpFilterEinde As NorteBex.InputDT
    Friend WithEvents inpFilterBegin As NorteBex.InputDT
    Friend WithEvents dg As DataGridView
End Class
