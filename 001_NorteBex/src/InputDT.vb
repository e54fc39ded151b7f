''' <summary>
''' A labelled entry field: a Label beside the text box txt, whose properties mostly pass values to
''' one of those two child controls and then raise a matching change event. Layout is recomputed in
''' InputDT_Resize, which the setters that affect size also call directly. Each typed key passes
''' through dt.LetterTest, and on leaving the field dt.WoordTest checks the whole text; a failed
''' check cancels validation so the focus stays. Overwrite mode, the mouse flag and the edit colour
''' are shared by the Enter, KeyPress, KeyDown and LostFocus handlers.
''' </summary>
Public Class InputDT

    ''' <summary>
    ''' One helper instance serves both the per-key check in KeyPress and the whole-text check in
    ''' Validating.
    ''' </summary>
    Dim dt As New DtDll
    ''' <summary>
    ''' When True, Txt_Enter leaves the caret where the mouse click put it instead of placing it
    ''' itself.
    ''' </summary>
    Dim FocusViaMuis As Boolean = False


    Private Sub InputDT_TekstOverschrijvenChange() Handles Me.TekstOverschrijvenChange

    End Sub

    ''' <summary>
    ''' Each property event is raised by its setter after the new value is applied; TekstLostFocus
    ''' and KeyEnter come from the text box handlers instead.
    ''' </summary>
    Public Event LabelForeColorChange()
    Public Event TekstForeColorChange()
    Public Event TekstFontChange()
    Public Event TekstOverschrijvenChange()
    Public Event TekstTestIngaveChange()
    Public Event TekstIngaveChange()
    Public Event TekstBorderStyleChange()
    Public Event TekstChange()
    Public Event EnabledChange()
    Public Event TekstAlignmentChange()
    Public Event LabelBorderStyleChange()
    Public Event LabelFontChange()
    Public Event TekstBackColorChange()
    Public Event TekstAppearanceChange()
    Public Event TekstLengteChange()
    Public Event TekstEditColorChange()
    Public Event LabelBackColorChange()
    Public Event LabelNaamChange()
    Public Event KeyEnterRaiseEvent()
    Public Event AutoReSizeEvent()
    Public Event TekstLostFocus()
    Public Event KeyEnter(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    ''' <summary>
    ''' Input-kind code handed to both dt checks; "D-" and "B-" also fix the maximum length, and
    ''' "A-" is what KeyPress uses when testing is off.
    ''' </summary>
    Private m_TekstIngave As String = "A-"
    ''' <summary>
    ''' True means typed characters replace the one at the caret; the Insert key in Txt_KeyDown
    ''' flips it.
    ''' </summary>
    Private m_TekstOverschrijven As Boolean = True
    Private m_TekstEnabled As Boolean = True
    ''' <summary>
    ''' Nothing as a Char is character code 0, which for PasswordChar means the text is shown
    ''' unmasked.
    ''' </summary>
    Private m_TekstPaswoord As Char = Nothing
    ''' <summary>
    ''' Applied to the text box only while editing, in Txt_Enter, and only when input testing is on.
    ''' </summary>
    Private m_TekstEditColor As Color = Color.Black
    Private m_TekstForeColor As Color = Color.Black
    Private m_TekstTestIngave As Boolean = True
    Private m_KeyEnterRaise As Boolean = True
    Private m_AutoReSize As Boolean = True
    Private m_TekstBorderStyle As dtBorderConstant = dtBorderConstant.FixedSingle


    Public Property AutoReSize() As Boolean
        Get
            Return m_AutoReSize
        End Get
        Set(ByVal value As Boolean)
            m_AutoReSize = value
            RaiseEvent AutoReSizeEvent()
            ' The Resize handler is called directly because the control's size may not change, so
            ' no Resize event would fire.
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property

    Public Property KeyEnterRaise() As Boolean
        Get
            Return m_KeyEnterRaise
        End Get
        Set(ByVal value As Boolean)
            m_KeyEnterRaise = value
            RaiseEvent KeyEnterRaiseEvent()
        End Set
    End Property

    ''' <summary>
    ''' Overloads shadows the base Enabled so the inner text box follows it.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get

            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
            txt.Enabled = Value
            RaiseEvent EnabledChange()
            ' Assigning the stored value to itself re-raises TekstOverschrijvenChange after every
            ' Enabled change.
            TekstOverschrijven = m_TekstOverschrijven
        End Set
    End Property
    Public Property TekstOverschrijven() As Boolean
        Get
            Return m_TekstOverschrijven
        End Get
        Set(ByVal Value As Boolean)
            m_TekstOverschrijven = Value
            RaiseEvent TekstOverschrijvenChange()
        End Set
    End Property
    Public Property TekstEnabled() As Boolean
        Get
            ' Reading the property also pushes the stored value back into txt.Enabled.
            Dim waarde As Boolean = m_TekstEnabled
            txt.Enabled = waarde
            Return waarde
        End Get
        Set(ByVal Value As Boolean)
            m_TekstEnabled = Value
            txt.Enabled = Value
        End Set
    End Property
    Public Property TekstPaswoord() As Char
        Get
            Dim teken As Char = m_TekstPaswoord
            txt.PasswordChar = teken
            Return teken
        End Get
        Set(ByVal Value As Char)
            m_TekstPaswoord = Value
            txt.PasswordChar = Value
        End Set
    End Property
    Public Property TekstIngave() As String
        Get
            TekstIngave = m_TekstIngave
        End Get
        Set(ByVal Value As String)
            m_TekstIngave = Value

            ' These kinds override any length set earlier: after TekstIngave = "D-", MaxLength is
            ' 8.
            If m_TekstIngave = "D-" Then
                txt.MaxLength = 8
            End If
            If m_TekstIngave = "B-" Then
                txt.MaxLength = 15
            End If
            RaiseEvent TekstIngaveChange()
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property

    Public Property TekstTestIngave() As Boolean
        Get
            TekstTestIngave = m_TekstTestIngave
        End Get
        Set(ByVal Value As Boolean)
            m_TekstTestIngave = Value
            RaiseEvent TekstTestIngaveChange()
        End Set
    End Property

    Public Property Tekst() As String
        Get
            Tekst = txt.Text
        End Get
        Set(ByVal Value As String)
            txt.Text = Value
            RaiseEvent TekstChange()
        End Set
    End Property
    Public Property TekstLengte() As Short
        Get
            TekstLengte = txt.MaxLength
        End Get
        Set(ByVal Value As Short)
            ' The kind still wins: setting 20 while the kind is "B-" leaves MaxLength at 15.
            txt.MaxLength = Value
            If m_TekstIngave = "D-" Then
                txt.MaxLength = 8
            End If
            If m_TekstIngave = "B-" Then
                txt.MaxLength = 15
            End If
            RaiseEvent TekstLengteChange()
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property
    ''' <summary>
    ''' Converted directly to the text box's HorizontalAlignment, so Links, Rechts and Midden line
    ''' up with Left (0), Right (1) and Center (2).
    ''' </summary>
    Public Enum dtTekstAlignment
        Links
        Rechts
        Midden
    End Enum
    Public Property TekstAlignment() As dtTekstAlignment
        Get
            TekstAlignment = txt.TextAlign
        End Get
        Set(ByVal Value As dtTekstAlignment)
            txt.TextAlign = Value
            RaiseEvent TekstAlignmentChange()
        End Set
    End Property
    ''' <summary>
    ''' Values match System.Windows.Forms.BorderStyle (None 0, FixedSingle 1, Fixed3D 2), so the
    ''' setters convert by number.
    ''' </summary>
    Public Enum dtBorderConstant
        Fixed3D = 2
        FixedSingle = 1
        None = 0
    End Enum

    Public Property TekstBorderStyle() As dtBorderConstant
        Get
            TekstBorderStyle = txt.BorderStyle
        End Get
        Set(ByVal Value As dtBorderConstant)
            txt.BorderStyle = Value
            RaiseEvent TekstBorderStyleChange()
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property
    Public Property TekstFont() As Font
        Get
            TekstFont = txt.Font
        End Get
        Set(ByVal Value As Font)
            txt.Font = Value
            RaiseEvent TekstFontChange()
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property

    Public Property TekstBackColor() As System.Drawing.Color
        Get
            TekstBackColor = txt.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            txt.BackColor = Value
            RaiseEvent TekstBackColorChange()
        End Set
    End Property
    ''' <summary>
    ''' Only stored here; Txt_Validating copies it into txt.ForeColor when the field is left.
    ''' </summary>
    Public Property TekstForeColor() As System.Drawing.Color
        Get
            TekstForeColor = m_TekstForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_TekstForeColor = Value
            RaiseEvent TekstForeColorChange()
        End Set
    End Property
    Public Property TekstEditColor() As System.Drawing.Color
        Get
            TekstEditColor = m_TekstEditColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_TekstEditColor = Value
            RaiseEvent TekstEditColorChange()
        End Set
    End Property
    Public Property LabelNaam() As String
        Get
            LabelNaam = Label.Text
        End Get
        Set(ByVal Value As String)
            Label.Text = Value
            RaiseEvent LabelNaamChange()
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property
    Public Property LabelFont() As Font
        Get
            LabelFont = Label.Font
        End Get
        Set(ByVal Value As Font)
            Label.Font = Value
            RaiseEvent LabelFontChange()
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property
    Public Property LabelBackColor() As System.Drawing.Color
        Get
            LabelBackColor = Label.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Label.BackColor = Value
            RaiseEvent LabelBackColorChange()
        End Set
    End Property
    Public Property LabelForeColor() As System.Drawing.Color
        Get
            LabelForeColor = Label.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Label.ForeColor = Value
            RaiseEvent LabelForeColorChange()
        End Set
    End Property
    Public Property LabelBorderStyle() As dtBorderConstant
        Get
            LabelBorderStyle = Label.BorderStyle
        End Get
        Set(ByVal Value As dtBorderConstant)
            Label.BorderStyle = Value
            RaiseEvent LabelBorderStyleChange()
            InputDT_Resize(Me, New System.EventArgs)
        End Set
    End Property
    Private Sub InputDT_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Width is derived from the allowed length and font size: MaxLength 8 with a 9.75-point
        ' font gives 9 × 8 = 72 pixels.
        txt.Width = (txt.MaxLength + 1) * (txt.Font.SizeInPoints - 1.75)

        ' With AutoReSize the control grows to fit the text box; without it the text box is
        ' stretched to fill the control's current width.
        If m_AutoReSize Then

            If Label.Text = "" Then
                txt.Left = 0
                Me.Width = txt.Width
            Else
                txt.Left = Label.Width

                ' The 700-pixel cap applies only in this labelled branch.
                If txt.Width > 700 Then txt.Width = 700
                Me.Width = Label.Width + txt.Width + 5
            End If
        Else
            If Label.Text = "" Then
                txt.Left = 0
                txt.Width = Me.Width - 5
            Else
                txt.Left = Label.Width
                txt.Width = Me.Width - Label.Width - 5
            End If

        End If

        ' The control is 5 pixels taller than the taller child; a single-bordered label is
        ' stretched to the text box height so the borders line up.
        If txt.Height > Label.Height Then
            Me.Height = txt.Height + 5
            If Label.BorderStyle = BorderStyle.FixedSingle Then
                Label.Height = txt.Height
            End If

        Else
            Me.Height = Label.Height + 5
        End If
        ' Both children are centred vertically; a fractional result is rounded on assignment, e.g.
        ' (25 − 20) / 2 = 2.5 becomes 2.
        Label.Top = Me.Height / 2 - Label.Height / 2
        txt.Top = Me.Height / 2 - txt.Height / 2

    End Sub

    Private Sub txt_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles txt.GiveFeedback

    End Sub

    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt.LostFocus
        ' The mouse-down of a click into the field comes after its Enter: that click is forgotten
        ' here, so a later entry by the keyboard places the caret again.
        FocusViaMuis = False
        RaiseEvent TekstLostFocus()
    End Sub


    Private Sub Txt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt.Validating

        ' The selection is cleared so the field is not left with text highlighted.
        txt.SelectionLength = 0
        txt.SelectionStart = 0

        If m_TekstTestIngave Then
            Dim tek As String = txt.Text
            ' WoordTest gets the text, the input kind and the maximum length; False cancels
            ' validation, so the focus stays in the field.
            If Not dt.WoordTest(tek, m_TekstIngave, txt.MaxLength) Then
                eventArgs.Cancel = True
                ' Under Mono the form is left holding the text box itself as its active control;
                ' selecting it again makes the next Tab leave the field as it should.
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf txt.Select))
            End If
            ' Trailing spaces are trimmed from the original text whether or not the check passed.
            txt.Text = RTrim(tek)
        End If
        ' Restores the normal colour that replaces the edit colour set in Txt_Enter.
        txt.ForeColor = TekstForeColor
    End Sub

    Private Sub Txt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        If m_TekstTestIngave Then
            ' LetterTest returns the key to use, possibly changed; a result of 0 means the key is
            ' refused.
            KeyAscii = dt.LetterTest(KeyAscii, m_TekstIngave)
        Else
            KeyAscii = dt.LetterTest(KeyAscii, "A-")
        End If
        ' In overwrite mode one character is selected so the typed one replaces it; codes under
        ' 32, such as Backspace (8), are left alone.
        If m_TekstOverschrijven And KeyAscii >= 32 And txt.SelectionLength = 0 Then txt.SelectionLength = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Handled stops the text box from inserting a refused key.
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Txt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing by &H10000 keeps the modifier bits: Shift gives 1, Control 2, Alt 4, so
        ' Shift+Insert gives 1 and does not toggle.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Insert And Shift = 0 Then
            ' Flipped directly, so TekstOverschrijvenChange is not raised for this toggle.
            m_TekstOverschrijven = Not m_TekstOverschrijven
        End If
        If m_KeyEnterRaise Then
            ' Return and Down move to the next field by sending Tab; Up and Escape send Shift+Tab
            ' to go back.
            If KeyCode = System.Windows.Forms.Keys.Return Or KeyCode = System.Windows.Forms.Keys.Down Then SendKeys.Send("{tab}")
            If KeyCode = System.Windows.Forms.Keys.Up Or KeyCode = System.Windows.Forms.Keys.Escape Then SendKeys.Send("+{tab}")
        End If

        ' Raised for every key, with only the key code: the modifiers are not passed on, and the
        ' sender is this control rather than txt.
        RaiseEvent KeyEnter(Me, New System.Windows.Forms.KeyEventArgs(KeyCode))


    End Sub


    Private Sub Txt_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txt.MouseDown
        ' Set before Txt_Enter runs for a click, so Enter can tell mouse entry from keyboard
        ' entry.
        FocusViaMuis = True
    End Sub

    Private Sub Txt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt.Enter

        If m_TekstTestIngave Then
            txt.ForeColor = m_TekstEditColor
        End If

        If FocusViaMuis = False Then
            ' Overwrite mode starts at the first character; insert mode starts just after the last
            ' non-space character.
            If m_TekstOverschrijven Then
                txt.SelectionStart = 0
            Else
                txt.SelectionStart = Len(RTrim(txt.Text))
            End If
        End If
        ' Cleared on every entry, and again when the field loses the focus.
        FocusViaMuis = False
    End Sub

    ''' <summary>
    ''' As .NET does: the text box is selected only when the form really made this field active.
    ''' Mono selects it even when another field's failed check kept the focus, which leaves the
    ''' form pointing at the wrong field (the next Tab then throws and ends the program).
    ''' </summary>
    Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
        ' The form or other container that tracks which control is active, reached through the
        ' parent.
        Dim Houder As IContainerControl = If(Parent Is Nothing, Nothing, Parent.GetContainerControl())
        If Houder IsNot Nothing Then
            Houder.ActiveControl = Me
            ' The container can refuse the change, for example while another field's failed check
            ' holds the focus; in that case nothing inside is selected.
            If Houder.ActiveControl IsNot Me Then Exit Sub
        End If
        ' A directed select passes the focus on to the first tab stop inside this control,
        ' searching forward or backward without wrapping.
        If directed Then SelectNextControl(Nothing, forward, True, True, False)
    End Sub

    Private Sub txt_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt.MouseClick

    End Sub

End Class
