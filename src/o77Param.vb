''' <summary>
''' Holds parameter values as plain properties that return exactly what was stored, with no
''' validation and no database access. Every whole-number field is a Short, and every text field
''' starts as an empty string.
''' </summary>
Friend Class o77Param

    Private Const ctObj = "o77Param"

    Private mCodEmpresa As String = ""
    Private mEdicao As String = ""
    ''' <summary>
    ''' This field is exposed through the property Nome, not a property matching the field name, so
    ''' callers read and write it as Nome.
    ''' </summary>
    Private mNomeAvaliacao As String = ""
    Private mAbrangencia As Short
    ''' <summary>
    ''' PesoTotal is kept as set, and nothing in this class computes it.
    ''' </summary>
    Private mPesoTotal As Double
    ''' <summary>
    ''' PermiteCadastroPDI, Finalizada and UsaFichaMetas are Shorts, not Booleans, so any whole
    ''' number is kept as given.
    ''' </summary>
    Private mPermiteCadastroPDI As Short
    Private mFinalizada As Short

    Private mUsaFichaMetas As Short

    ''' <summary>
    ''' CodGrupoTendencias is a Short, the same type as the CodGrupo arguments of
    ''' o77CadTendenciaAval.
    ''' </summary>
    Private mCodGrupoTendencias As Short
    Private mTipoMetas As Short


    '{ Propriedades
    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal value As String)
            mCodEmpresa = value
        End Set
    End Property
    Public Property Edicao() As String
        Get
            Return mEdicao
        End Get
        Set(ByVal value As String)
            mEdicao = value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Return mNomeAvaliacao
        End Get
        Set(ByVal value As String)
            mNomeAvaliacao = value
        End Set
    End Property
    Public Property Abrangencia() As Short
        Get
            Return mAbrangencia
        End Get
        Set(ByVal value As Short)
            mAbrangencia = value
        End Set
    End Property
    Public Property PesoTotal() As Double
        Get
            Return mPesoTotal
        End Get
        Set(ByVal value As Double)
            mPesoTotal = value
        End Set
    End Property
    Public Property PermiteCadastroPDI() As Short
        Get
            Return mPermiteCadastroPDI
        End Get
        Set(ByVal value As Short)
            mPermiteCadastroPDI = value
        End Set
    End Property
    Public Property Finalizada() As Short
        Get
            Return mFinalizada
        End Get
        Set(ByVal value As Short)
            mFinalizada = value
        End Set
    End Property
    Public Property UsaFichaMetas() As Short
        Get
            Return mUsaFichaMetas
        End Get
        Set(ByVal value As Short)
            mUsaFichaMetas = value
        End Set
    End Property
 
    Public Property CodGrupoTendencias() As Short
        Get
            Return mCodGrupoTendencias
        End Get
        Set(ByVal value As Short)
            mCodGrupoTendencias = value
        End Set
    End Property

    Public Property TipoMetas() As Short
        Get
            Return mTipoMetas
        End Get
        Set(ByVal value As Short)
            mTipoMetas = value
        End Set
    End Property

End Class
