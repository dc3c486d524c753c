' Describes one hierarchy level: its code, name, group code, and two Double weights, one for a
' technical average and one for an evaluation average. The weights are stored as given, so nothing
' here makes them add up to 1 or keeps them non-negative, and both read 0 until set.
Option Strict Off
Option Explicit On

Friend Class o77NivelHierarquico
	
    Private Const ctObj As String = "o77NivelHierarquico"

    Private mCodNivel As Short
    Private mDenominacao As String = ""
    Private mCodGrupo As String = ""
    ''' <summary>
    ''' Declared Double, so fractional weights such as 0.4 are kept without being rounded to whole
    ''' numbers.
    ''' </summary>
    Private mPesoMediaTecnica As Double
    Private mPesoMediaAvaliacao As Double
    Public Property CodNivel() As Short
        Get
            CodNivel = mCodNivel
        End Get
        Set(ByVal Value As Short)
            mCodNivel = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
        Set(ByVal Value As String)
            mDenominacao = Value
        End Set
    End Property

    Public Property CodGrupo() As String
        Get
            CodGrupo = mCodGrupo
        End Get
        Set(ByVal Value As String)
            mCodGrupo = Value
        End Set
    End Property

    Public Property PesoMediaTecnica() As Double
        Get
            PesoMediaTecnica = mPesoMediaTecnica
        End Get
        Set(ByVal Value As Double)
            mPesoMediaTecnica = Value
        End Set
    End Property

    Public Property PesoMediaAvaliacao() As Double
        Get
            PesoMediaAvaliacao = mPesoMediaAvaliacao
        End Get
        Set(ByVal Value As Double)
            mPesoMediaAvaliacao = Value
        End Set
    End Property


End Class
