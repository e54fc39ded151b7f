' Extends RichTextBox with a right-click menu for cut, copy, paste, font, colour, saving and
' opening RTF files, and printing. The constructor builds that menu. The print item creates a new
' PrintDocument and starts it; its BeginPrint resets checkPrint, and each PrintPage calls Print,
' which renders from checkPrint through the Win32 EM_FORMATRANGE message and returns where the
' next page must begin. checkPrint is the only state carried between pages, so the reset in
' BeginPrint is what lets a second print job start from the first character again.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Imports System.Drawing

Namespace dtRichtTextBox
Partial Public Class dtRichTextBox
    Inherits RichTextBox
    ''' <summary>
    ''' Twips per hundredth of an inch (1440 / 100). Print bounds arrive in hundredths of an inch,
    ''' while EM_FORMATRANGE expects twips, so a one-inch margin of 100 becomes 1440.
    ''' </summary>
    Private Const AnInch As Double = 14.4
    Private Const WM_USER As Integer = &H400

    Private Structure CHARRANGE
        Dim cpMin As Integer 'First character of range (0 for start of doc)
        Dim cpMax As Integer 'Last character of range (-1 for end of doc)
        ' (cpMax - cpMin) = No. chars to select ...
        ' e.g. SendMessage(EM_EXSETSEL, 0, Number of Chars to select)
    End Structure
    Private Structure FORMATRANGE
        Dim hdc As IntPtr 'Actual DC to draw on
        Dim hdcTarget As IntPtr 'Target DC for determining text formatting
        Dim rc As RECT 'Region of the DC to draw to (in twips)
        Dim rcPage As RECT 'Region of the whole DC (page size) (in twips)
        Dim chrg As CHARRANGE 'Range of text to draw (see earlier declaration)
    End Structure
    Private Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure
    ''' <summary>
    ''' The FORMATRANGE structure is handed over as a raw pointer in lp, which is why lp is an
    ''' IntPtr and not a structure.
    ''' </summary>
    Private Declare Ansi Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57
    ''' <summary>
    ''' Character index where the next page starts printing; it is reset to 0 in BeginPrint and
    ''' advanced after each page.
    ''' </summary>
    Private checkPrint As Integer


    ''' <summary>
    ''' Renders the characters from charFrom up to charTo into the margin area of one page. It
    ''' returns the index of the first character that did not fit, which is the standard
    ''' EM_FORMATRANGE result.
    ''' </summary>
    Private Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        'Calculate the area to render and print
        Dim rectToPrint As RECT
        rectToPrint.Top = CInt(e.MarginBounds.Top * AnInch)
        rectToPrint.Bottom = CInt(e.MarginBounds.Bottom * AnInch)
        rectToPrint.Left = CInt(e.MarginBounds.Left * AnInch)
        rectToPrint.Right = CInt(e.MarginBounds.Right * AnInch)
        'Calculate the size of the page
        Dim rectPage As RECT
        rectPage.Top = CInt(e.PageBounds.Top * AnInch)
        rectPage.Bottom = CInt(e.PageBounds.Bottom * AnInch)
        rectPage.Left = CInt(e.PageBounds.Left * AnInch)
        rectPage.Right = CInt(e.PageBounds.Right * AnInch)
        Dim hdc As IntPtr
        ' The Graphics is locked while its HDC is held, so ReleaseHdc must run before anything
        ' else draws through e.Graphics.
        hdc = e.Graphics.GetHdc
        Dim fmtRange As FORMATRANGE
        fmtRange.chrg = New CHARRANGE
        fmtRange.chrg.cpMin = charFrom 'Indicate character from to character to
        fmtRange.chrg.cpMax = charTo
        fmtRange.hdc = hdc 'Use the same DC for measuring and rendering
        fmtRange.hdcTarget = hdc 'Point at printer hDC
        fmtRange.rc = rectToPrint 'Indicate the area on page to print
        fmtRange.rcPage = rectPage 'Indicate size of complete page
        Dim res As IntPtr = IntPtr.Zero
        Dim wpar As IntPtr = IntPtr.Zero
        ' A nonzero wParam tells the control to actually render, not just measure how much would
        ' fit.
        wpar = New IntPtr(1)
        Dim lpar As IntPtr = IntPtr.Zero
        ' The structure is copied into unmanaged memory for the message and freed straight after
        ' the call returns.
        lpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmtRange))
        Marshal.StructureToPtr(fmtRange, lpar, False)
        res = SendMessage(Me.Handle, EM_FORMATRANGE, wpar, lpar)
        Marshal.FreeCoTaskMem(lpar)
        e.Graphics.ReleaseHdc(hdc)
        Return res.ToInt32()
    End Function

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        checkPrint = 0
    End Sub
    ''' <summary>
    ''' Each page continues from where the last one stopped. For example, with 5000 characters, if
    ''' the first page fits up to 2200, checkPrint becomes 2200, which is less than 5000, so another
    ''' page is requested.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'Print contents of RichtTextBox
        checkPrint = Print(checkPrint, Me.TextLength, e)
        'Check for more pages
        If checkPrint < Me.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    Public Sub PrintViaDocument()
        ' Assigning to the field that the Handles clauses use hooks BeginPrint and PrintPage to
        ' the new document. No print dialog is shown, so the new document's default printer
        ' settings apply.
        PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        PrintDocument1.Print()
    End Sub

    Private Sub InitMenu()
        Dim aContextMenu As New ContextMenuStrip()
        ' The handlers take no parameters; VB's relaxed delegate conversion lets them be used as
        ' click handlers anyway.
        aContextMenu.Items.Add("Knip", Nothing, AddressOf menuItem1Cut_Click)
        aContextMenu.Items.Add("Kopie", Nothing, AddressOf menuItem2Copy_Click)
        aContextMenu.Items.Add("Plak", Nothing, AddressOf menuItem3Paste_Click)
        aContextMenu.Items.Add("-")
        aContextMenu.Items.Add("Lettertype", Nothing, AddressOf menuItem4Font_Click)
        aContextMenu.Items.Add("Kleur", Nothing, AddressOf menuItem5Kleur_Click)
        aContextMenu.Items.Add("-")
        aContextMenu.Items.Add("Save", Nothing, AddressOf menuItem6Save_Click)
        aContextMenu.Items.Add("Open", Nothing, AddressOf menuItem7Load_Click)
        aContextMenu.Items.Add("-")
        aContextMenu.Items.Add("Print", Nothing, AddressOf menuItem8Print_Click)
        aContextMenu.ShowImageMargin = False
        aContextMenu.ShowCheckMargin = False
        aContextMenu.BackColor = Color.Goldenrod
        Me.ContextMenuStrip = aContextMenu
    End Sub
    Private Sub menuItem1Cut_Click()
        Me.Cut()
    End Sub
    Private Sub menuItem2Copy_Click()
        Me.Copy()
    End Sub
    Private Sub menuItem3Paste_Click()
        MyBase.Paste()
    End Sub
    Private Sub menuItem4Font_Click()
        Dim newFont As FontDialog = New FontDialog
        If (newFont.ShowDialog() = DialogResult.OK) Then
            ' The font applies to the current selection, or to text typed next at the caret.
            Me.SelectionFont = newFont.Font
        End If
        newFont.Dispose()
    End Sub
    Private Sub menuItem5Kleur_Click()
        Dim newcolor As ColorDialog = New ColorDialog
        If (newcolor.ShowDialog() = DialogResult.OK) Then
            Me.SelectionColor = newcolor.Color
        End If
        newcolor.Dispose()
    End Sub
    Private Sub menuItem6Save_Click()
        Dim newFile As SaveFileDialog = New SaveFileDialog
        newFile.Filter = "(*.rtf)|*.rtf"
        newFile.DefaultExt = "rtf"
        If (newFile.ShowDialog() = DialogResult.OK) Then
            ' SaveFile with only a path writes the content as RTF.
            Me.SaveFile(newFile.FileName)
        End If
        newFile.Dispose()
    End Sub
    Private Sub menuItem7Load_Click()
        Dim newFile As OpenFileDialog = New OpenFileDialog
        newFile.Filter = "(*.rtf)|*.rtf"
        newFile.DefaultExt = "rtf"
        If (newFile.ShowDialog() = DialogResult.OK) Then
            Try
                ' LoadFile with only a path expects an RTF file; any exception is turned into the
                ' message box below.
                Me.LoadFile(newFile.FileName)
            Catch ex As Exception
                MsgBox("Bestand kan niet gelezen worden.")
            End Try
        End If
        newFile.Dispose()
    End Sub
    Private Sub menuItem8Print_Click()
        Me.PrintViaDocument()
    End Sub

    Public Function RTFToHTML() As String
        Return Nothing
    End Function

    Public Function PrintViaWord() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Every instance gets its context menu here, replacing any ContextMenuStrip set before.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitMenu()
    End Sub

End Class

End Namespace
