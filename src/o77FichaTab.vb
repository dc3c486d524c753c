''' <summary>
''' Holds codes, names, Nota values and concept fields as plain properties, each a Get/Set pair over
''' one private field with no validation, conversion or side effects. Text fields start as empty
''' strings and numeric fields at zero, so a partly filled object still returns defaults. Each
''' consensual value sits beside its ordinary counterpart as a separate field, and setting one never
''' changes the other. The class does no database work of its own; callers fill it and read it.
''' </summary>
Friend Class o77FichaTab
    Private Const ctObj = "o77FichaTab"

    Private mEdicao As String = ""
    Private mChvIdentificacao As String = ""
    ''' <summary>
    ''' CodCompetencia, CodItemCompet, CodEmpresa, CodLotacao, CodGrupoCargos and CodCargo are
    ''' Strings, so leading zeros and letters stay exactly as given.
    ''' </summary>
    Private mCodCompetencia As String = ""
    Private mCodItemCompet As String = ""
    ''' <summary>
    ''' CodAvaliado and CodAvaliador are Integers, while the other whole-number fields here are
    ''' Shorts, so only these two accept values above 32767.
    ''' </summary>
    Private mCodAvaliado As Integer
    Private mCodAvaliador As Integer
    Private mTipoAvaliador As Short
    Private mCodConceitoSel As Short
    Private mCodConceitoSelConsensual As Short
    ''' <summary>
    ''' Nota and NotaConsensual are Doubles and keep fractional values as set, unlike the Short
    ''' concept codes beside them.
    ''' </summary>
    Private mNota As Double
    Private mNotaConsensual As Double
    ''' <summary>
    ''' The GP concept codes are Strings while CodConceitoSel and CodConceitoSelConsensual are
    ''' Shorts, and nothing in this class converts between them.
    ''' </summary>
    Private mCodGPConceitoSel As String = ""
    Private mCodGPConceitoSelConsensual As String = ""
    Private mAbrangencia As Short
    Private mCodEmpresa As String = ""
    Private mTipoAvaliacao As Short
    Private mNroFilial As Short
    Private mCodLotacao As String = ""
    Private mCodGrupoCargos As String = ""
    Private mCodCargo As String = ""
    Private mNroItem As Short
    ''' <summary>
    ''' PesoItem is a Double with no range check, and nothing here ties it to Nota or NroPontos.
    ''' </summary>
    Private mPesoItem As Double
    Private mCompetenciaNome As String = ""
    Private mItemCompetNome As String = ""
    ''' <summary>
    ''' CodConceito and DescricaoConceito are separate from the selected-concept fields above, so
    ''' setting one group never updates the other.
    ''' </summary>
    Private mCodConceito As Short
    Private mDescricaoConceito As String = ""
    Private mNroPontos As Short

    '{ Propriedades

    Public Property CodGPConceitoSel() As String
        Get
            Return mCodGPConceitoSel
        End Get
        Set(ByVal value As String)
            ' Setters store the value as passed. A String setter accepts Nothing and replaces the
            ' "" default, and numeric setters accept negative values.
            mCodGPConceitoSel = value
        End Set
    End Property
    Public Property CodGPConceitoSelConsensual() As String
        Get
            Return mCodGPConceitoSelConsensual
        End Get
        Set(ByVal value As String)
            mCodGPConceitoSelConsensual = value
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

    Public Property ChvIdentificacao() As String
        Get
            Return mChvIdentificacao
        End Get
        Set(ByVal value As String)
            mChvIdentificacao = value
        End Set
    End Property
    Public Property CodCompetencia() As String
        Get
            Return mCodCompetencia
        End Get
        Set(ByVal value As String)
            mCodCompetencia = value
        End Set
    End Property
    Public Property CodItemCompet() As String
        Get
            Return mCodItemCompet
        End Get
        Set(ByVal value As String)
            mCodItemCompet = value
        End Set
    End Property
    Public Property CodAvaliado() As Integer
        Get
            Return mCodAvaliado
        End Get
        Set(ByVal value As Integer)
            mCodAvaliado = value
        End Set
    End Property
    Public Property CodAvaliador() As Integer
        Get
            Return mCodAvaliador
        End Get
        Set(ByVal value As Integer)
            mCodAvaliador = value
        End Set
    End Property
    Public Property TipoAvaliador() As Short
        Get
            Return mTipoAvaliador
        End Get
        Set(ByVal value As Short)
            mTipoAvaliador = value
        End Set
    End Property
    Public Property CodConceitoSel() As Short
        Get
            Return mCodConceitoSel
        End Get
        Set(ByVal value As Short)
            mCodConceitoSel = value
        End Set
    End Property
    Public Property Nota() As Double
        Get
            Return mNota
        End Get
        Set(ByVal value As Double)
            mNota = value
        End Set
    End Property

    Public Property CodConceitoSelConsensual() As Short
        Get
            Return mCodConceitoSelConsensual
        End Get
        Set(ByVal value As Short)
            mCodConceitoSelConsensual = value
        End Set
    End Property
    Public Property NotaConsensual() As Double
        Get
            Return mNotaConsensual
        End Get
        Set(ByVal value As Double)
            mNotaConsensual = value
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
    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal value As String)
            mCodEmpresa = value
        End Set
    End Property
    Public Property TipoAvaliacao() As Short
        Get
            Return mTipoAvaliacao
        End Get
        Set(ByVal value As Short)
            mTipoAvaliacao = value
        End Set
    End Property
    Public Property NroFilial() As Short
        Get
            Return mNroFilial
        End Get
        Set(ByVal value As Short)
            mNroFilial = value
        End Set
    End Property
    Public Property CodLotacao() As String
        Get
            Return mCodLotacao
        End Get
        Set(ByVal value As String)
            mCodLotacao = value
        End Set
    End Property
    Public Property CodGrupoCargos() As String
        Get
            Return mCodGrupoCargos
        End Get
        Set(ByVal value As String)
            mCodGrupoCargos = value
        End Set
    End Property
    Public Property CodCargo() As String
        Get
            Return mCodCargo
        End Get
        Set(ByVal value As String)
            mCodCargo = value
        End Set
    End Property
    Public Property NroItem() As Short
        Get
            Return mNroItem
        End Get
        Set(ByVal value As Short)
            mNroItem = value
        End Set
    End Property
    Public Property PesoItem() As Double
        Get
            Return mPesoItem
        End Get
        Set(ByVal value As Double)
            mPesoItem = value
        End Set
    End Property
    Public Property CompetenciaNome() As String
        Get
            Return mCompetenciaNome
        End Get
        Set(ByVal value As String)
            mCompetenciaNome = value
        End Set
    End Property
    Public Property ItemCompetNome() As String
        Get
            Return mItemCompetNome
        End Get
        Set(ByVal value As String)
            mItemCompetNome = value
        End Set
    End Property
    Public Property CodConceito() As Short
        Get
            Return mCodConceito
        End Get
        Set(ByVal value As Short)
            mCodConceito = value
        End Set
    End Property
    Public Property DescricaoConceito() As String
        Get
            Return mDescricaoConceito
        End Get
        Set(ByVal value As String)
            mDescricaoConceito = value
        End Set
    End Property
    Public Property NroPontos() As Short
        Get
            Return mNroPontos
        End Get
        Set(ByVal value As Short)
            ' NroPontos, like NroItem, is a Short, so values outside -32768 to 32767 raise an
            ' overflow when assigned.
            mNroPontos = value
        End Set
    End Property

End Class
