''' <summary>
''' DataGridView whose columns check their cells through DtDll. A column's Tag "length,alignment,
''' input-code" (e.g. "008,l,D-") sets its width in characters of GridFont, its alignment (l, r
''' or c), the longest text and the input code: keys are filtered by LetterTest while editing,
''' and WoordTest keeps a wrong value in the cell. Call init() after the columns are set.
''' </summary>
Public Class dtGrid
    Inherits DataGridView

    ''' <summary>
    ''' Raised for a value that passed its column's check (an empty one only with RaiseByBlanco);
    ''' Keycode is the key that ended the edit (Keys.Return, Keys.Tab, ...), 0 for the mouse.
    ''' </summary>
    Public Event dgCellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs, ByVal Keycode As Short)
    ''' <summary>
    ''' Raised after a cell's value was taken over (and completed by WoordTest).
    ''' </summary>
    Public Event dgCellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

    Dim dt As New DtDll
    Dim m_AutoNummering As Boolean = True
    Dim m_EnterTab As Boolean = True
    Dim m_FitLaatsteKolom As Boolean = False
    Dim m_RaiseByBlanco As Boolean = False
    Dim m_Sorteerbaar As Boolean = False
    Dim m_GridFont As Font = New Font("Courier New", 9)
    Dim m_StartKolIndex As Short = 1
    Dim m_StartRijIndex As Short = 1
    ''' <summary>
    ''' The start cell is taken when the grid next gets the focus.
    ''' </summary>
    Dim StartZetten As Boolean = True
    Dim LaatsteToets As Short
    ''' <summary>
    ''' The cell just validated and the value it must keep.
    ''' </summary>
    Dim NawerkCel As DataGridViewCell
    Dim NawerkWaarde As String
    Dim Verlaten As Boolean

    ''' <summary>
    ''' The row header shows the row number (from 1).
    ''' </summary>
    Public Property AutoNummering() As Boolean
        Get
            Return m_AutoNummering
        End Get
        Set(ByVal value As Boolean)
            m_AutoNummering = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Enter moves to the next cell on the right (then the next row), like Tab.
    ''' </summary>
    Public Property EnterTab() As Boolean
        Get
            Return m_EnterTab
        End Get
        Set(ByVal value As Boolean)
            m_EnterTab = value
        End Set
    End Property
    ''' <summary>
    ''' The last column fills the rest of the grid's width.
    ''' </summary>
    Public Property FitLaatsteKolom() As Boolean
        Get
            Return m_FitLaatsteKolom
        End Get
        Set(ByVal value As Boolean)
            m_FitLaatsteKolom = value
            If ColumnCount > 0 Then Columns(ColumnCount - 1).AutoSizeMode = If(value, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)
        End Set
    End Property
    ''' <summary>
    ''' dgCellValidating is raised for an empty cell too.
    ''' </summary>
    Public Property RaiseByBlanco() As Boolean
        Get
            Return m_RaiseByBlanco
        End Get
        Set(ByVal value As Boolean)
            m_RaiseByBlanco = value
        End Set
    End Property
    ''' <summary>
    ''' A click on a column header sorts on that column.
    ''' </summary>
    Public Property Sorteerbaar() As Boolean
        Get
            Return m_Sorteerbaar
        End Get
        Set(ByVal value As Boolean)
            m_Sorteerbaar = value
            For Each Kolom As DataGridViewColumn In Columns
                Kolom.SortMode = If(value, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
            Next
        End Set
    End Property
    Public Property GridFont() As Font
        Get
            Return m_GridFont
        End Get
        Set(ByVal value As Font)
            m_GridFont = value
            DefaultCellStyle.Font = value
        End Set
    End Property
    ''' <summary>
    ''' The column (from 1) of the cell the grid starts in when it next gets the focus.
    ''' </summary>
    Public Property StartKolIndex() As Short
        Get
            Return m_StartKolIndex
        End Get
        Set(ByVal value As Short)
            m_StartKolIndex = value
            StartZetten = True
        End Set
    End Property
    ''' <summary>
    ''' The row (from 1) of the cell the grid starts in when it next gets the focus.
    ''' </summary>
    Public Property StartRijIndex() As Short
        Get
            Return m_StartRijIndex
        End Get
        Set(ByVal value As Short)
            m_StartRijIndex = value
            StartZetten = True
        End Set
    End Property
    Public Property TekstBackColor() As Color
        Get
            Return DefaultCellStyle.BackColor
        End Get
        Set(ByVal value As Color)
            DefaultCellStyle.BackColor = value
        End Set
    End Property
    Public Property TekstForeColor() As Color
        Get
            Return DefaultCellStyle.ForeColor
        End Get
        Set(ByVal value As Color)
            DefaultCellStyle.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Applies the settings and every column's Tag: width (the longer of the length and the
    ''' header, in characters of GridFont), alignment, and the sort mode.
    ''' </summary>
    Public Sub init()
        DefaultCellStyle.Font = m_GridFont
        Dim Letter As Single = TextRenderer.MeasureText(New String("0"c, 10), m_GridFont, Size.Empty, TextFormatFlags.NoPadding).Width / 10.0!
        Const Marge As Integer = 12
        For Each Kolom As DataGridViewColumn In Columns
            Dim Lengte As Integer = KolomLengte(Kolom)
            If Lengte > 0 Then
                Kolom.Width = CInt(Math.Max(Lengte, Len(Kolom.HeaderText)) * Letter) + Marge
                Select Case LCase(KolomDeel(Kolom, 1))
                    Case "r"
                        Kolom.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "c"
                        Kolom.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Else
                        Kolom.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End Select
            End If
        Next
        Sorteerbaar = m_Sorteerbaar
        FitLaatsteKolom = m_FitLaatsteKolom
        StartZetten = True
    End Sub

    ''' <summary>
    ''' Part 0 (length), 1 (alignment) or 2 (input code) of a column's Tag; the input code may
    ''' itself hold commas.
    ''' </summary>
    Private Function KolomDeel(ByVal Kolom As DataGridViewColumn, ByVal Deel As Integer) As String
        Dim Delen() As String = Split(If(Kolom.Tag, "").ToString, ",", 3)
        If Deel < Delen.Length Then Return Delen(Deel)
        Return ""
    End Function

    Private Function KolomLengte(ByVal Kolom As DataGridViewColumn) As Integer
        Return CInt(Val(KolomDeel(Kolom, 0)))
    End Function

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)
        If StartZetten AndAlso m_StartKolIndex >= 1 AndAlso m_StartKolIndex <= ColumnCount AndAlso m_StartRijIndex >= 1 AndAlso m_StartRijIndex <= RowCount Then
            StartZetten = False
            CurrentCell = Item(m_StartKolIndex - 1, m_StartRijIndex - 1)
        End If
    End Sub

    Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
        MyBase.OnEditingControlShowing(e)
        Dim Tekstvak As TextBox = TryCast(e.Control, TextBox)
        If Tekstvak Is Nothing Then Exit Sub
        RemoveHandler Tekstvak.KeyPress, AddressOf Tekstvak_KeyPress
        AddHandler Tekstvak.KeyPress, AddressOf Tekstvak_KeyPress
        Dim Lengte As Integer = KolomLengte(Columns(CurrentCell.ColumnIndex))
        Tekstvak.MaxLength = If(Lengte > 0, Lengte, 32767)
    End Sub

    Private Sub Tekstvak_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If CurrentCell Is Nothing Then Exit Sub
        Dim Ingave As String = KolomDeel(Columns(CurrentCell.ColumnIndex), 2)
        If Ingave = "" Then Exit Sub
        Dim KeyAscii As Short = dt.LetterTest(CShort(AscW(e.KeyChar)), Ingave)
        If KeyAscii = 0 Then
            e.Handled = True
        Else
            e.KeyChar = ChrW(KeyAscii)
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        LaatsteToets = 0
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        LaatsteToets = CShort(keyData And Keys.KeyCode)
        If m_EnterTab AndAlso keyData = Keys.Return Then Return ProcessTabKey(Keys.Tab)
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        LaatsteToets = CShort(e.KeyCode)
        If m_EnterTab AndAlso e.KeyData = Keys.Return Then Return ProcessTabKey(Keys.Tab)
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    ''' <summary>
    ''' A value that fails its column's WoordTest keeps the cell in edit (e.Cancel). A good one
    ''' is kept as WoordTest completes it (010524 gives 01-05-24), or as the dgCellValidating
    ''' handler wrote it into the cell, and is written back once the grid has taken the edit over.
    ''' </summary>
    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        MyBase.OnCellValidating(e)
        If e.Cancel Then Exit Sub
        Dim Kolom As DataGridViewColumn = Columns(e.ColumnIndex)
        Dim Ingave As String = KolomDeel(Kolom, 2)
        Dim Woord As String = If(e.FormattedValue, "").ToString
        If Ingave <> "" AndAlso Not dt.WoordTest(Woord, Ingave, KolomLengte(Kolom)) Then
            e.Cancel = True
            Beep()
            Exit Sub
        End If
        Dim Cel As DataGridViewCell = Item(e.ColumnIndex, e.RowIndex)
        Dim Voor As Object = Cel.Value
        If Trim(Woord) <> "" Or m_RaiseByBlanco Then RaiseEvent dgCellValidating(Me, e, LaatsteToets)
        If Not Object.Equals(Cel.Value, Voor) Then
            Woord = If(Cel.Value, "").ToString
            If Ingave <> "" Then dt.WoordTest(Woord, Ingave, KolomLengte(Kolom))
        End If
        NawerkCel = Cel
        NawerkWaarde = Woord
    End Sub

    ''' <summary>
    ''' .NET takes an edit over before CellValidated and Mono after it, so while the cell is in
    ''' edit the write-back and dgCellValidated wait for CellEndEdit, which both raise last.
    ''' </summary>
    Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellValidated(e)
        If Not IsCurrentCellInEditMode Then Nawerken(e)
    End Sub

    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellEndEdit(e)
        Nawerken(e)
    End Sub

    ''' <summary>
    ''' Mono leaves the editing control of the current cell (EditOnEnter edits it even unfocused)
    ''' on its old text when code sets the cell's value, and stores that text when the edit ends.
    ''' </summary>
    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellValueChanged(e)
        If IsCurrentCellInEditMode AndAlso CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex) Then RefreshEdit()
    End Sub

    ''' <summary>
    ''' Mono ends the edit in OnLeave, within the mouse-down that takes the focus away. A handler of
    ''' dgCellValidated that calls DoEvents would then take in that click's mouse-up before the
    ''' button has seen its mouse-down, and the click would be lost: so there the event waits
    ''' until the mouse-down is done.
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        Verlaten = True
        MyBase.OnLeave(e)
        Verlaten = False
    End Sub

    Private Sub Nawerken(ByVal e As DataGridViewCellEventArgs)
        If NawerkCel IsNot Nothing AndAlso NawerkCel.ColumnIndex = e.ColumnIndex AndAlso NawerkCel.RowIndex = e.RowIndex Then
            If Not Object.Equals(NawerkCel.Value, NawerkWaarde) Then NawerkCel.Value = NawerkWaarde
            NawerkCel = Nothing
            If Verlaten Then
                BeginInvoke(New Action(Sub() If Not IsDisposed Then RaiseEvent dgCellValidated(Me, e)))
            Else
                RaiseEvent dgCellValidated(Me, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' AutoNummering: the row number in the row header.
    ''' </summary>
    Protected Overrides Sub OnRowPostPaint(ByVal e As DataGridViewRowPostPaintEventArgs)
        MyBase.OnRowPostPaint(e)
        If Not m_AutoNummering Or Not RowHeadersVisible Then Exit Sub
        Dim Vak As New Rectangle(e.RowBounds.Left, e.RowBounds.Top, RowHeadersWidth, e.RowBounds.Height)
        TextRenderer.DrawText(e.Graphics, CStr(e.RowIndex + 1), m_GridFont, Vak, RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
    End Sub

End Class
