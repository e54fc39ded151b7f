Namespace dtRichtTextBox
Partial Class dtRichTextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    Private Sub InitializeComponent()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
