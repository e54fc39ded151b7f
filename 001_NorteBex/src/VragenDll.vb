' Holds settings for a dialog: three button captions, a position, a form, the question text,
' answer lengths, an input string, a colour, a caption and a Boolean Annuleren flag. SchermVragen
' creates a FrmVragenDll and passes it this settings object together with the text array through
' ZetVragen. LengteAntwoorden and Ingave return fixed defaults when nothing or an empty string was
' stored, without writing that default back.
Option Explicit On
Option Strict On

Public Class VragenDll


    ''' <summary>
    ''' Default captions for the three buttons, used unless they are replaced through NaamKnop1 to
    ''' NaamKnop3.
    ''' </summary>
    Dim m_NaamKnop1 As String = "Wijzigen"
    Dim m_NaamKnop2 As String = "Annuleren"
    Dim m_NaamKnop3 As String = "OK"
    Dim m_Top As Integer
    Dim m_Left As Integer
    Dim m_Ingave As String 'Invoerpunt A-,A-
    Dim m_Vragen As String
    Dim m_LengteAntwoorden As String
    Dim m_Frm As System.Windows.Forms.Form

    ''' <summary>
    ''' Both arguments are ByRef, so ZetVragen receives the caller's own object and array; the new
    ''' form is held only in a local here.
    ''' </summary>
    Public Sub SchermVragen(ByRef DataVr As NorteBex.VragenDll, ByRef Tekst() As String)
        Dim Vr As New FrmVragenDll
        Vr.ZetVragen(DataVr, Tekst)

    End Sub


    Public Property Frm() As Form
        Get
            Return m_Frm
        End Get
        Set(ByVal Value As Form)
            m_Frm = Value
        End Set
    End Property
    Public Property Top() As Integer
        Get
            Return m_Top
        End Get

        Set(ByVal Value As Integer)
            m_Top = Value
        End Set
    End Property
    Public Property Left() As Integer
        Get
            Return m_Left
        End Get

        Set(ByVal Value As Integer)
            m_Left = Value
        End Set
    End Property

    Public Property NaamKnop1() As String
        Get
            Return m_NaamKnop1
        End Get

        Set(ByVal Value As String)
            m_NaamKnop1 = Value
        End Set
    End Property

    Public Property NaamKnop2() As String
        Get
            Return m_NaamKnop2
        End Get

        Set(ByVal Value As String)
            m_NaamKnop2 = Value
        End Set
    End Property
    Public Property NaamKnop3() As String
        Get
            Return m_NaamKnop3
        End Get

        Set(ByVal Value As String)
            m_NaamKnop3 = Value
        End Set
    End Property

    Public Property Vragen() As String
        Get
            Return m_Vragen
        End Get

        Set(ByVal Value As String)
            m_Vragen = Value
        End Set
    End Property
    Public Property LengteAntwoorden() As String
        Get
            ' Len returns 0 for Nothing as well as for an empty string, so an unset field yields
            ' the 20-character default while the field itself stays unchanged.
            Dim L As String = m_LengteAntwoorden
            If Len(L) = 0 Then
                L = "30303030303030303030"
            End If

            Return L
        End Get

        Set(ByVal Value As String)
            m_LengteAntwoorden = Value
        End Set
    End Property
    Public Property Ingave() As String
        Get
            Dim I As String = m_Ingave
            If Len(I) = 0 Then
                ' Default of ten identical A-, entries, each ending in a comma, returned under the
                ' same empty-or-Nothing rule.
                I = "A-,A-,A-,A-,A-,A-,A-,A-,A-,A-,"
            End If

            Return I
        End Get

        Set(ByVal Value As String)
            m_Ingave = Value
        End Set
    End Property

    ''' <summary>
    ''' Black until FormColor is set.
    ''' </summary>
    Private mvarFormColor As Color = Color.Black
    Public Property FormColor() As Color
        Get
            ' Assigning to the property name sets the getter's return value, the same as Return.
            FormColor = mvarFormColor
        End Get
        Set(ByVal value As Color)
            mvarFormColor = value
        End Set
    End Property
    Private mvarFormCaption As String
    Public Property FormCaption() As String
        Get
            Return mvarFormCaption
        End Get
        Set(ByVal value As String)
            mvarFormCaption = value
        End Set
    End Property
    ''' <summary>
    ''' False by default.
    ''' </summary>
    Private mvarAnnuleren As Boolean
    Public Property Annuleren() As Boolean
        Get
            Return mvarAnnuleren
        End Get
        Set(ByVal value As Boolean)
            mvarAnnuleren = value
        End Set
    End Property

End Class
