' Holds the settings for one menu screen (menu text, caption, prompt, position, size, colours,
' flat style, a form reference and the chosen item) and passes itself to one of two menu forms. A
' caller sets the properties first, then calls SchermMenuOnder or SchermMenuMidden, which creates
' a new form of the matching type and passes this object to it. The position, width and colour
' getters substitute defaults when the stored value is zero or less, so fields that were never set
' still give a usable layout.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class MenuDll
    Private m_Menu As String
    Private m_MenuNaam As String
    ''' <summary>
    ''' Prompt text used until MenuNaamKeuze is assigned.
    ''' </summary>
    Private m_MenuNaamKeuze As String = "Keuze : "
    Private m_MenuKeuze As Short
    Private m_MenuRij As Short
    Private m_MenuKol As Short
    Private m_MenuKeuzeVragen As Boolean
    Private m_MenuFormLeft As Short
    Private m_MenuFormTop As Short
    Private m_MenuFormWidth As Short
    Private m_MenuFormHeight As Short
    ''' <summary>
    ''' Both colours are kept as OLE integers. The default 0 counts as unset in the colour getters.
    ''' </summary>
    Private m_MenuForeColor As Integer
    Private m_MenuBackColor As Integer
    Private m_Frm As System.Windows.Forms.Form
    Private m_MenuFlatstyle As System.Windows.Forms.FlatStyle = System.Windows.Forms.FlatStyle.Standard


    ''' <summary>
    ''' A new FrmMenuOnder is created on every call, so no form instance is reused between menus.
    ''' </summary>
    Public Sub SchermMenuOnder(ByRef DataMn As MenuDll)
        Dim MnO As New FrmMenuOnder
        MnO.MenuOnder(DataMn)

    End Sub

    ''' <summary>
    ''' Same pattern as SchermMenuOnder, using the FrmMenuMidden form and its MenuMidden method.
    ''' </summary>
    Public Sub SchermMenuMidden(ByRef DataMn As MenuDll)
        Dim MnO As New FrmMenuMidden
        MnO.MenuMidden(DataMn)

    End Sub


    Public Property MenuFlatstyle() As System.Windows.Forms.FlatStyle
        Get
            Return m_MenuFlatstyle
        End Get
        Set(ByVal value As System.Windows.Forms.FlatStyle)
            m_MenuFlatstyle = value
        End Set
    End Property
    Public Property MenuBackColor() As System.Drawing.Color
        Get
            Dim KleurWaarde As System.Drawing.Color
            KleurWaarde = System.Drawing.ColorTranslator.FromOle(m_MenuBackColor)
            ' ColorTranslator.ToOle(Color.Black) is 0, so a stored black cannot be told apart from
            ' an unset field. Both return the fixed fallback value instead.
            If System.Drawing.ColorTranslator.ToOle(KleurWaarde) = 0 Then
                KleurWaarde = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            End If
            Return KleurWaarde
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' The colour is converted to an OLE integer before it is stored. For example,
            ' Color.Red becomes &HFF.
            m_MenuBackColor = System.Drawing.ColorTranslator.ToOle(value)
        End Set
    End Property
    Public Property MenuForeColor() As System.Drawing.Color
        Get
            Dim KleurWaarde As System.Drawing.Color
            KleurWaarde = System.Drawing.ColorTranslator.FromOle(m_MenuForeColor)
            ' Same rule as the back colour, with the button text colour as the fallback value.
            If System.Drawing.ColorTranslator.ToOle(KleurWaarde) = 0 Then
                KleurWaarde = System.Drawing.ColorTranslator.FromOle(&H80000012)
            End If
            Return KleurWaarde
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_MenuForeColor = System.Drawing.ColorTranslator.ToOle(value)
        End Set
    End Property

    Public Property MenuFormLeft() As Short
        Get
            Dim Waarde As Short = m_MenuFormLeft
            ' A stored negative left is returned as 0, so callers never see a position left of
            ' zero.
            If Waarde <= 0 Then Waarde = 0
            Return Waarde
        End Get
        Set(ByVal value As Short)
            m_MenuFormLeft = value
        End Set
    End Property

    Public Property MenuFormWidth() As Short
        Get
            Dim Waarde As Short = m_MenuFormWidth
            ' An unset or negative width falls back to 12120.
            If Waarde <= 0 Then Waarde = 12120
            Return Waarde
        End Get
        Set(ByVal value As Short)
            m_MenuFormWidth = value
        End Set
    End Property
    Public Property MenuFormTop() As Short
        Get

            Dim Waarde As Short = m_MenuFormTop
            ' An unset top is the primary screen height in twips minus 1000. For example, 768
            ' pixels at 15 twips per pixel gives 11520 - 1000 = 10520. If that result exceeds
            ' 32767, CShort throws OverflowException.
            If Waarde <= 0 Then Waarde = CShort(VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) - 1000)
            Return Waarde
        End Get
        Set(ByVal value As Short)
            m_MenuFormTop = value
        End Set
    End Property

    Public Property MenuFormHeight() As Short
        Get
            ' Unlike the other size getters, height has no fallback and returns 0 when never set.
            Return m_MenuFormHeight
        End Get
        Set(ByVal value As Short)
            m_MenuFormHeight = value
        End Set
    End Property

    Public Property MenuRij() As Short
        Get
            Return m_MenuRij
        End Get
        Set(ByVal value As Short)
            m_MenuRij = value
        End Set
    End Property

    Public Property MenuKol() As Short
        Get
            Return m_MenuKol
        End Get
        Set(ByVal value As Short)
            m_MenuKol = value
        End Set
    End Property
    Public Property MenuKeuze() As Short
        Get
            Return m_MenuKeuze
        End Get
        Set(ByVal value As Short)
            m_MenuKeuze = value
        End Set
    End Property



    Public Property MenuKeuzeVragen() As Boolean
        Get
            Return m_MenuKeuzeVragen
        End Get
        Set(ByVal value As Boolean)
            m_MenuKeuzeVragen = value
        End Set
    End Property

    Public Property Menu() As String
        Get
            Return m_Menu
        End Get
        Set(ByVal value As String)
            m_Menu = value
        End Set
    End Property

    Public Property MenuNaamKeuze() As String
        Get
            Return m_MenuNaamKeuze
        End Get
        Set(ByVal value As String)
            m_MenuNaamKeuze = value
        End Set
    End Property

    Public Property MenuNaam() As String
        Get
            Return m_MenuNaam
        End Get
        Set(ByVal value As String)
            m_MenuNaam = value
        End Set
    End Property

    ''' <summary>
    ''' The form reference is only stored here. Nothing in this class reads it.
    ''' </summary>
    Public Property Frm() As System.Windows.Forms.Form
        Get
            Return m_Frm
        End Get
        Set(ByVal value As System.Windows.Forms.Form)
            m_Frm = value
        End Set
    End Property


End Class
