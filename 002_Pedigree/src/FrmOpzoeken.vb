' A modal lookup list that shows a DataTable in a grid and returns the index of the row the user
' picks. Opzoek binds the table, moves the cursor to the first row whose key column starts with
' the search text, sizes the columns and window with IniGrid, and waits in ShowDialog. The click
' and key handlers store the choice in Geselecteerd and close the form. Opzoek then returns that
' value, which is -1 if nothing was picked.
Option Strict Off
Option Explicit On
Public Class FrmOpzoeken

    Private Versie As String = "(Dz 3.1) "
    Private Geselecteerd As Integer
    '-----------------------------------------------------------------------------------------------------------------------------
    Function Opzoek(ByRef vTafel As DataTable, ByRef ZoekKey As String, ByRef KeyNr As Short, ByRef Tonen As String, ByRef LRC As String, ByVal NaamForm As String) As Integer

        ' An empty view returns -1 without ever showing the form.
        Opzoek = -1
        '
        If vTafel.DefaultView.Count = 0 Then
            Exit Function
        End If
        ' Mono binds the grid again when its window is made, which drops the widths and hidden
        ' columns IniGrid sets, so the window is made before the binding.
        Dim GridVenster As IntPtr = dg.Handle
        dg.DataSource = vTafel
        dg.CurrentCell = dg.Item(0, 0)
        '
        If ZoekKey <> "" Then
            ' The last character is dropped and the caller's string is changed too, since it is
            ' ByRef. For example, "Smit" becomes "Smi", which also matches "Smith". KeyNr is
            ' 1-based and the comparison ignores case.
            ZoekKey = Strings.Left(ZoekKey, Len(ZoekKey) - 1)
            For I As Integer = 0 To dg.RowCount - 1
                If UCase(Strings.Left(dg.Item(KeyNr - 1, I).Value.ToString, Len(ZoekKey))) = UCase(ZoekKey) Then

                    dg.CurrentCell = dg.Item(0, I)
                    Exit For
                End If
            Next
        End If
        '           
        IniGrid(Tonen, LRC)
        ' Reset after binding, so closing the window without a pick returns -1.
        Geselecteerd = -1
        '
        Me.Text = NaamForm
        Cursor = System.Windows.Forms.Cursors.Default
        Me.Text = Versie & NaamForm & ":" & Str(dg.RowCount)

        Me.ShowDialog()

        Opzoek = Geselecteerd

    End Function

    Private Sub IniGrid(ByRef WatTonen As String, ByRef LRC As String)

        Dim I As Short
        Dim TotWidth As Double
        Dim Wid As Short
        Dim iLeft As Int16 = 400
        '
        '-- grid 

        dg.ScrollBars = ScrollBars.None  'valt helemaal weg
        dg.ColumnHeadersVisible = False
        dg.RowHeadersVisible = False
        dg.AllowUserToDeleteRows = False
        dg.AllowUserToAddRows = False
        dg.AllowUserToResizeColumns = False
        dg.AllowUserToResizeRows = False
        dg.BackgroundColor = Color.White
        dg.ReadOnly = True
        dg.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dg.CellBorderStyle = DataGridViewCellBorderStyle.None
        dg.DefaultCellStyle.Font = New Font("courier new", 9)
        dg.RowTemplate.Height = 17
        '
        For I = 0 To dg.ColumnCount - 1

            ' WatTonen holds two digits per column. For example, "0512" gives widths (5+2)*7=49
            ' and (12+2)*7=98, while "00" hides the column. LRC holds one letter per column.
            Wid = Val(Mid(WatTonen, (I + 1) * 2 - 1, 2))
            If Wid <> 0 Then
                dg.Columns.Item(I).Width = (Wid + 2) * 7
                TotWidth = TotWidth + dg.Columns.Item(I).Width
            Else
                dg.Columns.Item(I).Visible = False
            End If
            If Mid(LRC, I + 1, 1) = "R" Then dg.Columns.Item(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' Wide lists start further left, and the width is capped at 800.
        If TotWidth > 600 Then iLeft = 300
        If TotWidth > 800 Then TotWidth = 800
        ' Beyond 26 rows a scrollbar is needed, so 10 is added for it; otherwise 15 is trimmed.
        If dg.RowCount > 26 Then
            TotWidth = TotWidth + 10
            dg.ScrollBars = ScrollBars.Vertical
        Else
            TotWidth = TotWidth - 15
        End If
        Me.Width = TotWidth + 20
        Me.Height = 600
        Me.Left = iLeft
        Me.Top = 100

    End Sub

    Private Sub FrmOpzoeken_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dispose()

    End Sub

    Private Sub dg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.Click

        Geselecteerd = dg.CurrentRow.Index
        Close()

    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown

        ' Escape and End both cancel with -1.
        If e.KeyValue = Keys.Escape Or e.KeyValue = Keys.End Then
            Geselecteerd = -1
            Close()
        End If

        If e.KeyValue = Keys.Enter Then
            ' Enter selects through the same path as a click.
            dg_Click(Nothing, Nothing)
        End If

    End Sub

End Class
