Imports ADODB
Imports System.Data.SqlClient
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.LayoutEngine

Partial Public Class FrmHoofdmenu
	Inherits Form

	Private Function MaakRingnummer(ByVal vRingnummer As String) As String
		Dim ResultaatRingnummer As String = ""
		' Character 3 is skipped, so "NL 1234567" gives "NL-1234567"; shorter input yields a
		' shorter result.
		ResultaatRingnummer = (Mid(vRingnummer, 1, 2) + "-" + Mid(vRingnummer, 4, 7)).Trim
		Return ResultaatRingnummer
	End Function
End Class
