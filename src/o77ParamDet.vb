''' <summary>
''' Holds one record of values in private fields and exposes each through a read-write property that
''' stores and returns it unchanged. No member computes, validates or converts anything, so the
''' object only carries data: whatever code creates it fills it, and other code reads it back the
''' same way. The fields do not depend on each other, and no call order is needed; any property may
''' be set or read at any time. Unset string properties read as empty strings because of their
''' initializers, numeric ones read as 0 and the Boolean reads as False.
''' </summary>
Class o77ParamDet
    Const ctObj = "o77ParamDet"

    ''' <summary>
    ''' The string fields start as empty strings rather than Nothing, so a fresh object can be read
    ''' without null checks, but assigning Nothing through a setter still replaces that default.
    ''' </summary>
    Private mCodEmpresa As String = ""
    Private mEdicao As String = ""
    Private mChvIdentificacao As String = ""
    Private mCodCompetencia As String = ""
    Private mCodItemCompet As String = ""
    ''' <summary>
    ''' Int16 fields hold only -32768 to 32767, so a wider value that is out of range fails with an
    ''' OverflowException when the caller converts it for assignment.
    ''' </summary>
    Private mTipoAvaliacao As Int16
    Private mNroFilial As Int16
    Private mCodLotacao As String = ""
    Private mCodGrupoCargos As String = ""
    Private mCodCargo As String = ""
    ''' <summary>
    ''' These Integer fields default to 0, and the class cannot tell that apart from a value that
    ''' was set, so a 0 read back may mean the property was never assigned.
    ''' </summary>
    Private mCodPessoaAvaliado As Integer
    Private mCodPessoaRespons As Integer
    Private mNroItem As Int16
    ''' <summary>
    ''' No range check is applied, so negative, zero or NaN weights are stored exactly as given.
    ''' </summary>
    Private mPesoItem As Double
    Private mFinalizada As Int16
    Private mAbrangencia As Int16
    Private mSemAvaliador As Boolean
    ''' <summary>
    ''' The fields from here to the end of the list form their own group, and the class keeps no
    ''' link between them, the SemAvaliador flag or the earlier fields.
    ''' </summary>
    Private mAvalNroMatr As Integer
    Private mAvalNomeExtenso As String = ""
    Private mAvalNroFilial As Int16
    Private mAvalCodLotacao As String = ""
    Private mAvalNomeLotacao As String = ""
    Private mAvalCodCargo As String = ""
    Private mAvalNomeCargo As String = ""

    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property
    Public Property Edicao() As String
        Get
            Return mEdicao
        End Get
        Set(ByVal Value As String)
            mEdicao = Value
        End Set
    End Property
    Public Property ChvIdentificacao() As String
        Get
            Return mChvIdentificacao
        End Get
        Set(ByVal Value As String)
            mChvIdentificacao = Value
        End Set
    End Property
    Public Property CodCompetencia() As String
        Get
            Return mCodCompetencia
        End Get
        Set(ByVal Value As String)
            mCodCompetencia = Value
        End Set
    End Property
    Public Property CodItemCompet() As String
        Get
            Return mCodItemCompet
        End Get
        Set(ByVal Value As String)
            mCodItemCompet = Value
        End Set
    End Property
    ''' <summary>
    ''' Every property follows the same pattern: the getter returns the backing field and the setter
    ''' overwrites it without any check, so the last assignment wins.
    ''' </summary>
    Public Property TipoAvaliacao() As Int16
        Get
            Return mTipoAvaliacao
        End Get
        Set(ByVal Value As Int16)
            mTipoAvaliacao = Value
        End Set
    End Property
    Public Property NroFilial() As Int16
        Get
            Return mNroFilial
        End Get
        Set(ByVal Value As Int16)
            mNroFilial = Value
        End Set
    End Property
    Public Property CodLotacao() As String
        Get
            Return mCodLotacao
        End Get
        Set(ByVal Value As String)
            mCodLotacao = Value
        End Set
    End Property
    Public Property CodGrupoCargos() As String
        Get
            Return mCodGrupoCargos
        End Get
        Set(ByVal Value As String)
            mCodGrupoCargos = Value
        End Set
    End Property
    Public Property CodCargo() As String
        Get
            Return mCodCargo
        End Get
        Set(ByVal Value As String)
            mCodCargo = Value
        End Set
    End Property
    Public Property CodPessoaAvaliado() As Integer
        Get
            Return mCodPessoaAvaliado
        End Get
        Set(ByVal Value As Integer)
            mCodPessoaAvaliado = Value
        End Set
    End Property
    Public Property CodPessoaRespons() As Integer
        Get
            Return mCodPessoaRespons
        End Get
        Set(ByVal Value As Integer)
            mCodPessoaRespons = Value
        End Set
    End Property
    Public Property NroItem() As Int16
        Get
            Return mNroItem
        End Get
        Set(ByVal Value As Int16)
            mNroItem = Value
        End Set
    End Property
    Public Property PesoItem() As Double
        Get
            Return mPesoItem
        End Get
        Set(ByVal Value As Double)
            mPesoItem = Value
        End Set
    End Property
    ''' <summary>
    ''' This is an Int16 rather than a Boolean, so any value in the Int16 range is accepted; the
    ''' class does not limit it to 0 and 1.
    ''' </summary>
    Public Property Finalizada() As Int16
        Get
            Return mFinalizada
        End Get
        Set(ByVal Value As Int16)
            mFinalizada = Value
        End Set
    End Property

    Public Property Abrangencia() As Int16
        Get
            Return mAbrangencia
        End Get
        Set(ByVal Value As Int16)
            mAbrangencia = Value
        End Set
    End Property

    Public Property AvalNroMatr() As Integer
        Get
            Return mAvalNroMatr
        End Get
        Set(ByVal value As Integer)
            mAvalNroMatr = value
        End Set
    End Property

    Public Property AvalNomeExtenso() As String
        Get
            Return mAvalNomeExtenso
        End Get
        Set(ByVal value As String)
            mAvalNomeExtenso = value
        End Set
    End Property

    Public Property AvalNroFilial() As Int16
        Get
            Return mAvalNroFilial
        End Get
        Set(ByVal value As Int16)
            mAvalNroFilial = value
        End Set
    End Property

    Public Property AvalCodLotacao() As String
        Get
            Return mAvalCodLotacao
        End Get
        Set(ByVal value As String)
            mAvalCodLotacao = value
        End Set
    End Property

    Public Property AvalNomeLotacao() As String
        Get
            Return mAvalNomeLotacao
        End Get
        Set(ByVal value As String)
            mAvalNomeLotacao = value
        End Set
    End Property

    Public Property AvalCodCargo() As String
        Get
            Return mAvalCodCargo
        End Get
        Set(ByVal value As String)
            mAvalCodCargo = value
        End Set
    End Property

    Public Property AvalNomeCargo() As String
        Get
            Return mAvalNomeCargo
        End Get
        Set(ByVal value As String)
            mAvalNomeCargo = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this flag neither clears nor fills the Aval properties, so callers that rely on the
    ''' two agreeing must keep them in step themselves.
    ''' </summary>
    Public Property SemAvaliador() As Boolean
        Get
            Return mSemAvaliador
        End Get
        Set(ByVal value As Boolean)
            mSemAvaliador = value
        End Set
    End Property

End Class
