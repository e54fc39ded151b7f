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
        BijEerste(Function(Venster) TypeOf Venster Is T, Sub(Venster) Actie(DirectCast(Venster, T)))
    End Sub

    ''' <summary>
    ''' The same for Mono's own kind of window Soort (MessageBoxForm for MsgBox, DialogForm for the
    ''' file and folder dialogs).
    ''' </summary>
    Public Sub BijVenster(ByVal Soort As String, ByVal Actie As Action(Of Form))
        BijEerste(Function(Venster) Venster.GetType.Name = Soort, Actie)
    End Sub

    Private Sub BijEerste(ByVal Gezocht As Func(Of Form, Boolean), ByVal Actie As Action(Of Form))
        Dim Klok As New Timer With {.Interval = 100}
        Dim Begin As Date = Now
        AddHandler Klok.Tick, Sub()
                                  For Each Venster As Form In Application.OpenForms
                                      If Gezocht(Venster) AndAlso Venster.Visible Then
                                          Klok.Stop()
                                          Actie(Venster)
                                          Return
                                      End If
                                  Next
                                  If (Now - Begin).TotalSeconds > 20 Then Klok.Stop()
                              End Sub
        Klok.Start()
    End Sub

    ''' <summary>
    ''' A real click through X at Punt of Besturing: its mouse-down and mouse-up wait in the queue
    ''' together. Daarna runs three seconds later, when the click has long been handled.
    ''' </summary>
    Public Sub EchteKlik(ByVal Besturing As Control, ByVal Punt As Point, ByVal Daarna As Action)
        Punt = Besturing.PointToScreen(Punt)
        Shell("xdotool mousemove " & Punt.X & " " & Punt.Y & " click 1", AppWinStyle.Hide, True)
        Dim Klok As New Timer With {.Interval = 3000, .Enabled = True}
        AddHandler Klok.Tick, Sub()
                                  Klok.Dispose()
                                  Daarna()
                              End Sub
    End Sub

    ''' <summary>Runs Actie on the T that the menu item opens, then closes it.</summary>
    Public Sub Open(Of T As Form)(ByVal Item As ToolStripMenuItem, ByVal Actie As Action(Of T))
        BijDialoog(Of T)(Sub(Venster)
                             Try
                                 Actie(Venster)
                             Finally
                                 Venster.Close()
                             End Try
                         End Sub)
        Item.PerformClick()
    End Sub

End Module
