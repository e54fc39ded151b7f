' Shows the result of an SQL query on a data file in a grid and prints the rows the user picks as
' a fixed-width text list to a PDF. Start fills the column titles, widths and alignments, binds
' the grid and opens the form modally. A checklist controls the row-number header (item 0) and
' each column (item k for column k-1), so the 1-based arrays PT, LN and AC share their index with
' the checklist. Printing goes through Printen and PrintPDF, which share LijnTeller, MyPage and
' the static y position to break pages and repeat the header. A right-click on a column header
' opens a range filter that queries again.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Public Class FrmLijsten : Inherits System.Windows.Forms.Form
  Dim DataBestand As String
  Dim Tafel As String
  Dim OpzoekSQL As String
  Dim myDA As OleDb.OleDbDataAdapter
  Dim myDataSet As DataSet
  Dim DataTafel As DataTable
  Dim CurrentRow As DataRow
  Dim Lijstnaam As String
  ''' <summary>
  ''' Index of the column last right-clicked; btnFilterOK_Click filters on this column.
  ''' </summary>
  Dim geselKolom As Int16
  ''' <summary>
  ''' Characters per printed line; btnAfdruk_Click sets 120 for portrait or 170 for landscape before
  ''' printing.
  ''' </summary>
  Dim LengteLijntje As Int16 = 120
  Dim AantalLijnen As Int16 = 95
  Dim Dubbeldruk As Boolean
  ''' <summary>
  ''' Lines on the current page; 0 means the next printed line must start a new page.
  ''' </summary>
  Dim LijnTeller As Int16
  Dim MyPage As Page
  Dim PDFDocument As Document
  Dim PT(60) As String           'Kolomtitels of ColumnHeaderText
  Dim LN(60) As Int16            'Lengte van de kolom
  Dim AC(60) As String           'Alignement van de kolom 
  Dim Taal(100) As String
  ''' <summary>
  ''' Each caption is handed to trimTaal as a backslash-separated pair together with Taalcode.
  ''' </summary>
  Sub Taalzetter()
    'Gebruikte tekens :
    ' é ê è ë ä â à ö ô ò ï î ì ü û ù ÿ Ä Ê È Ë É Ü Ï Î Ì 
    Me.Text = trimTaal("Lijsten\Liste", Taalcode)
    btnAfdruk.Text = trimTaal("Lijst\Liste", Taalcode)

    chkDubbeldruk.Text = trimTaal("Dubbeldruk\Imprimer double", Taalcode)
    chkLandschap.Text = trimTaal("Landscape\Paysage", Taalcode)
    chkSelectie.Text = trimTaal("Enkel Selectie\Enkel selectie", Taalcode)

    inpFilterBegin.LabelNaam = trimTaal("Begin : \Debut :", Taalcode)
    inpFilterEinde.LabelNaam = trimTaal("Einde : \Fin   :", Taalcode)

    grpFilter.Text = trimTaal("Filter\Filtrer", Taalcode)
    GroupBox1.Text = trimTaal("Afdrukken\Imprimer", Taalcode)

  End Sub
  ''' <summary>
  ''' vPPT, vLNN and vAFC are comma-separated lists of titles, widths and alignments, one per grid
  ''' column in query order, holding at most 60 values each. Start returns only when the modal
  ''' dialog closes.
  ''' </summary>
  Overloads Sub Start(ByVal vDatabestand As String, ByVal vTafel As String, ByVal vstrSQL As String, Optional ByVal vLijstNaam As String = "", Optional ByVal vPPT As String = "", Optional ByVal vLNN As String = "", Optional ByVal vAFC As String = "")

    Taalzetter()
    ' The license is registered here, before btnAfdruk_Click creates any Document.
    Document.AddLicense("YOUR-DYNAMICPDF-LICENSE-KEY")
    Lijstnaam = vLijstNaam
    DataBestand = vDatabestand
    Tafel = vTafel
    OpzoekSQL = vstrSQL

    Dim Pos As Int16
    Dim t As Int16
    ' Every column starts at width 20 and left alignment, so columns the lists leave out still
    ' print.
    For t = 1 To 60
      LN(t) = 20
      AC(t) = "L"
    Next t

    If vPPT <> "" Then
      Dim SplitArray() As String = vPPT.Split(",")
      For t = 0 To UBound(SplitArray)
        PT(t + 1) = SplitArray(t)
      Next
    End If
    If vLNN <> "" Then
      Dim SplitArray() As String = vLNN.Split(",")
      For t = 0 To UBound(SplitArray)
        LN(t + 1) = Val(SplitArray(t))
      Next
    End If
    If vAFC <> "" Then
      Dim SplitArray() As String = vAFC.Split(",")
      For t = 0 To UBound(SplitArray)
        AC(t + 1) = SplitArray(t)
      Next
    End If

    ' Only the first word of each title is kept: "Naam Dier" gives Pos 5 and then "Naam". Titles
    ' that were never set become "".
    For t = 1 To 60
      Pos = InStr(PT(t) & " ", " ")
      PT(t) = Trim(Strings.Left(PT(t), Pos))
    Next t

    For t = 1 To 60
      ' Val returns 0 for text that is not a number, so such widths also fall back to 20.
      If LN(t) = 0 Then LN(t) = 20
      If Trim(AC(t)) = "" Then AC(t) = "L"
    Next

    InitGrid()

    If Trim(OpzoekSQL) = "" Then OpzoekSQL = "SELECT * FROM " & Tafel

    ' Mono binds the grid again when its window is made, which drops the titles, alignments and
    ' row numbers set below, so the window is made before the binding.
    Dim GridVenster As IntPtr = dg.Handle
    dg.DataSource = RunQuery(DataBestand, OpzoekSQL, False, Nothing)
    Application.DoEvents()
    ZetCheckbox()

    Me.Top = 20
    Me.Left = 20
    Me.Height = 600
    Me.Width = 900

    ShowDialog()
  End Sub
  ''' <summary>
  ''' Every item is added checked, so each column and the row numbers start visible and printed.
  ''' </summary>
  Private Sub ZetCheckbox()
    Dim t As Int16
    chkList.CheckOnClick = True
    chkList.Items.Add("Volgnummer", True)
    For t = 0 To dg.ColumnCount - 1
      If PT(t + 1) <> "" Then
        chkList.Items.Add(Trim(PT(t + 1)), True)
        dg.Columns(t).HeaderText = Trim(PT(t + 1))
      Else
        chkList.Items.Add(dg.Columns(t).Name, True)
      End If
      If AC(t + 1) = "R" Then dg.Columns(t).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    Next
  End Sub
  ''' <summary>
  ''' ItemCheck fires before the checked state changes, so visibility is read from e.NewValue rather
  ''' than from the item.
  ''' </summary>
  Private Sub chkList_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chkList.ItemCheck
    If e.Index > 0 Then
      dg.Columns(e.Index - 1).Visible = True
      If e.NewValue = CheckState.Unchecked Then dg.Columns(e.Index - 1).Visible = False
    Else
      dg.RowHeadersVisible = True
      If e.NewValue = CheckState.Unchecked Then dg.RowHeadersVisible = False
    End If
    AutoNummering()
  End Sub
  Private Sub Printen(ByRef Tekst As String, ByRef Rij As Double, ByRef Kol As Double, ByRef Fontgrote As Double, Optional ByRef FontDubbel As Boolean = False, Optional ByRef FontNaam As String = "")
    PrintPDF(Tekst, Rij, Kol, Fontgrote, FontDubbel, FontNaam)
  End Sub
  ''' <summary>
  ''' Courier is fixed-width, which keeps the space-padded columns aligned under the header. Kol
  ''' maps to x as (Kol*5)-5 points, so Kol 3 gives 10, while Kol 0 gives 0.
  ''' </summary>
  Private Sub PrintPDF(vTekst As String, Rij As Double, Kol As Double, VfontSize As Single, vBold As Boolean, Optional ByRef FontNaam As String = "")
    Dim Font As ceTe.DynamicPDF.Font
    Dim Druk As Int32
    If vBold = True Then
      Font = ceTe.DynamicPDF.Font.CourierBold
    Else
      Font = ceTe.DynamicPDF.Font.Courier
    End If
    If Kol = 0 Then
      Druk = 0
    Else
      Druk = (Kol * 5) - 5
    End If
    ' g is the y position on MyPage and persists between calls, so each label goes below the
    ' previous one.
    Static g As Int32
    ' On a new page PrintHoofding sets LijnTeller to 4 before it prints. Its nested calls
    ' therefore skip this branch and write the header lines at y 0, 10, 18 and 26. The pending
    ' line then lands at y 34.
    If LijnTeller = 0 Then
      g = 0
      If chkLandschap.Checked Then
        MyPage = New Page(PageSize.Letter, PageOrientation.Landscape)
      Else
        MyPage = New Page(PageSize.Letter, PageOrientation.Portrait)
      End If
      MyPage.Dimensions.SetMargins(10, 10, 0, 0)
      PrintHoofding()
    End If
    Dim lbl As New Label(vTekst, Druk, g, 1000, 10, Font, VfontSize)
    MyPage.Elements.Add(lbl)
    LijnTeller += 1
    ' A full page gets a closing dashed rule 7 points lower and is added to the document. The
    ' reset counter makes the next call open a fresh page.
    If LijnTeller >= AantalLijnen Then
      MyPage.Elements.Add(New Label(New String("-", LengteLijntje), Druk, g + 7, 1000, 10, Font, VfontSize))
      PDFDocument.Pages.Add(MyPage)
      LijnTeller = 0
      g = 0
    Else
      ' With Rij 0 the lines follow each other, 8 points apart at size 8. Otherwise Rij sets the
      ' row directly, so Rij 3 at size 8 gives y 16.
      If Rij = 0 Then
        g += VfontSize
      Else
        g = Rij * VfontSize - VfontSize
      End If
    End If
  End Sub
  Private Sub PrintHoofding()
    LijnTeller = 4
    Dim a As String = trimTaal("Lijst\Liste ", Taalcode)
    Printen(a, 0, 0, 10, Dubbeldruk)
    a = New String("-", LengteLijntje)
    Printen(a, 0, 0, 8, Dubbeldruk)
    Dim y As String = ""
    Dim t As Int16
    ' The six characters match the 5-wide row number plus its space in btnAfdruk_Click.
    If chkList.GetItemChecked(0) Then y = y & "    N "
    For t = 0 To dg.ColumnCount - 1
      If chkList.GetItemChecked(t + 1) Then
        If AC(t + 1) = "R" Then
          y = y & (Strings.Right(Space(LN(t + 1)) & dg.Columns(t).HeaderText, LN(t + 1))) & " "
        Else
          y = y & (Strings.Left(dg.Columns(t).HeaderText & Space(LN(t + 1)), LN(t + 1))) & " "
        End If
      End If
    Next
    a = Strings.Left(y & Space(LengteLijntje), LengteLijntje)
    Printen(a, 0, 0, 8, Dubbeldruk)
    a = New String("-", LengteLijntje)
    Printen(a, 0, 0, 8, Dubbeldruk)
  End Sub
  Private Sub PrintOnderkant()
    Dim a As String = New String("-", LengteLijntje)
    Printen(a, 0, 0, 8, Dubbeldruk)
  End Sub
  ''' <summary>
  ''' Rows are printed in the grid's current order, so a sort or filter on screen carries over to
  ''' the PDF.
  ''' </summary>
  Private Sub btnAfdruk_Click(sender As Object, e As EventArgs) Handles btnAfdruk.Click
    Dim i As Integer
    Dim y As String
    Dim t As Integer
    Dim gedrukt As Boolean = False
    LijnTeller = 0
    Dubbeldruk = chkDubbeldruk.Checked
    If chkLandschap.Checked Then
      LengteLijntje = 170
      AantalLijnen = 65
    Else
      LengteLijntje = 120
      AantalLijnen = 100
    End If
    PDFDocument = New Document
    For i = 0 To dg.RowCount - 1
      ' With chkSelectie checked, only selected rows print. Otherwise every row prints.
      If (chkSelectie.Checked And dg.Rows(i).Selected) Or Not chkSelectie.Checked Then
        y = ""
        If chkList.GetItemChecked(0) Then y = y & Strings.Right("     " & Str(i + 1), 5) & " "
        For t = 0 To dg.ColumnCount - 1
          If chkList.GetItemChecked(t + 1) Then
            ' Values are padded or cut to their column width. A right-aligned value "42" at width
            ' 6 becomes "    42", and longer values keep their rightmost characters.
            If AC(t + 1) = "R" Then
              y = y & Strings.Right(Space(LN(t + 1)) & dg(t, i).Value, LN(t + 1)) & " "
            Else
              y = y & (Strings.Left(dg(t, i).Value & Space(LN(t + 1)), LN(t + 1))) & " "
            End If
          End If
        Next
        Dim tekst As String = Strings.Left(y & Space(LengteLijntje), LengteLijntje)
        Printen(tekst, 0, 0, 8, Dubbeldruk)
        gedrukt = True
      End If
    Next

    ' When no row qualifies, no page exists, so nothing is drawn or opened.
    If gedrukt Then
      PrintOnderkant()
      Try
        ' A closing rule that filled the page has added it already.
        If LijnTeller <> 0 Then PDFDocument.Pages.Add(MyPage)
        ' The PDF is written to the working directory and opened with the program the shell
        ' associates with PDF files. Any failure is only shown in a message box.
        PDFDocument.Draw("lijst.pdf")
        Process.Start("lijst.pdf")
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
    End If
  End Sub
  Private Sub InitGrid()
    dg.AllowUserToDeleteRows = True
    dg.AllowUserToOrderColumns = True
    dg.AllowUserToResizeColumns = True
    dg.AllowUserToAddRows = False
    dg.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
    dg.RowHeadersWidth = 70
    dg.RowTemplate.Height = 18
    dg.Font = New System.Drawing.Font("courier new", 8.25!, System.Drawing.FontStyle.Regular)
  End Sub
  ''' <summary>
  ''' Row header cells show 1-based positions. They are rewritten after each sort, rebinding or
  ''' checklist change because the row order may have changed.
  ''' </summary>
  Private Sub AutoNummering()
    Dim i As Integer
    Me.Cursor = Cursors.WaitCursor
    For i = 0 To dg.RowCount - 1
      dg.Rows(i).HeaderCell.Value = CStr(i + 1)
    Next i
    Me.Text = trimTaal("(Lijsten\Liste", Taalcode) & trimTaal("     Aantal records : \       Nombre : ", Taalcode) & dg.RowCount
    Me.Cursor = Cursors.Default
  End Sub
  Private Sub FrmLijsten_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    AutoNummering()
  End Sub
  Private Sub FrmLijsten_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
    Me.Dispose()
  End Sub
  Private Sub dg_Sorted(sender As Object, e As EventArgs) Handles dg.Sorted
    AutoNummering()
  End Sub
  Private Sub dg_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg.ColumnHeaderMouseClick
    ' Only the right button opens the filter. The left click is left to the grid's own column
    ' sorting.
    If e.Button = MouseButtons.Right Then
      geselKolom = e.ColumnIndex
      grpFilter.Visible = True
      inpFilterBegin.Tekst = ""
      inpFilterEinde.Tekst = ""
      inpFilterBegin.Focus()
    End If
  End Sub


  Private Sub btnFilterOK_Click(sender As Object, e As EventArgs) Handles btnFilterOK.Click
    Dim Veldnaam As String
    Dim tblBegin As String
    Dim tblEinde As String

    tblBegin = Trim(inpFilterBegin.Tekst)
    tblEinde = Trim(inpFilterEinde.Tekst)
    ' An empty end makes the range a single prefix. If both fields are empty, the panel closes
    ' without querying.
    If tblEinde = "" Then tblEinde = tblBegin
    If Trim(tblEinde) <> "" Then
      ' Padding with "z" up to the field length lets the end bound cover every value starting with
      ' the typed text. For example, begin "Ma" and end "Ma" also match "Max".
      tblEinde = Strings.Left(tblEinde & "zzzzzzzzzzzzzzzzzzz", inpFilterEinde.TekstLengte)
    Else
      grpFilter.Visible = False
      Exit Sub
    End If

    grpFilter.Visible = False
    ' The query uses the column's Name, since its HeaderText may have been replaced by a title
    ' from PT.
    Veldnaam = dg.Columns(geselKolom).Name


    OpzoekSQL = "SELECT * FROM " & Tafel & " "

    OpzoekSQL = OpzoekSQL & "where " & Veldnaam & ">= '" & Replace(tblBegin, "'", "''") & "' "
    OpzoekSQL = OpzoekSQL & "and " & Veldnaam & "<= '" & Replace(tblEinde, "'", "''") & "' "

    OpzoekSQL = OpzoekSQL & "order by " & Veldnaam

    dg.DataSource = RunQuery(DataBestand, OpzoekSQL, False, Nothing)
    ' The new binding makes new columns: titles, alignments and hidden columns are set again.
    For t As Int16 = 0 To dg.ColumnCount - 1
      If PT(t + 1) <> "" Then dg.Columns(t).HeaderText = Trim(PT(t + 1))
      If AC(t + 1) = "R" Then dg.Columns(t).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      dg.Columns(t).Visible = chkList.GetItemChecked(t + 1)
    Next
    AutoNummering()

  End Sub
End Class
