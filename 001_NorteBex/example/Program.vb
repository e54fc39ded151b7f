''' <summary>
''' Example of the NorteBex library: one form with each control and a button for each dialog.
''' </summary>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New FrmVoorbeeld)
    End Sub
End Module
