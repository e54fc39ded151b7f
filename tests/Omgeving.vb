Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh data folder as the program's start makes it, and answering the
''' modal dialogs that a job opens.
''' </summary>
Public Module Omgeving

    ''' <summary>
    ''' A new empty folder becomes the current folder; the main window's Load then creates
    ''' pedigree.mdb there, reads the parameters and creates the Printer. The window is returned.
    ''' </summary>
    Public Function NieuweDataMap() As Pedigree.FrmHoofdmenu
        Dim Map As String = Path.Combine(Path.GetTempPath(), "pedigree-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Map)
        Directory.SetCurrentDirectory(Map)
        Pedigree.InitPedigree.DataBestand = "pedigree.mdb"
        Dim Hoofdmenu As New Pedigree.FrmHoofdmenu
        Hoofdmenu.Show()
        Return Hoofdmenu
    End Function

    ''' <summary>
    ''' Runs Actie on the first shown form of type T, from the message loop of the modal dialog
    ''' that a job opens; gives up after 20 seconds.
    ''' </summary>
    Public Sub BijDialoog(Of T As Form)(ByVal Actie As Action(Of T))
        Dim Klok As New Timer With {.Interval = 100}
        Dim Begin As Date = Now
        AddHandler Klok.Tick, Sub()
                                  For Each Venster As Form In Application.OpenForms
                                      If TypeOf Venster Is T AndAlso Venster.Visible Then
                                          Klok.Stop()
                                          Actie(DirectCast(Venster, T))
                                          Return
                                      End If
                                  Next
                                  If (Now - Begin).TotalSeconds > 20 Then Klok.Stop()
                              End Sub
        Klok.Start()
    End Sub

End Module
