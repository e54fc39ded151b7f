''' <summary>
''' The same choice menu as FrmMenuOnder, centred on MenuDll.Frm (or on the screen without it)
''' and sized to its buttons; one column unless MenuKol or MenuRij say otherwise.
''' </summary>
Public Class FrmMenuMidden

    Public Sub MenuMidden(ByRef DataMn As MenuDll)
        Toon(DataMn, False)
    End Sub

End Class
