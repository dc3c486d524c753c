''' <summary>
''' Holds one group as plain properties: a Short Codigo (the same type o77CadTendenciaAval takes for
''' its CodGrupo arguments), a Descricao, Short Desativado and TipoGrafico values, and four Double
''' metrics. Every setter stores its value unchanged, with no checks.
''' </summary>
Friend Class o77GrupoTendenciaAval

    Private Const ctObj = "o77GrupoTendenciaAval"

    Private mCodigo As Short
    Private mDescricao As String = ""
    ''' <summary>
    ''' Desativado is a Short, not a Boolean, so any whole number is kept; nothing restricts it to 0
    ''' or 1.
    ''' </summary>
    Private mDesativado As Short
    Private mTipoGrafico As Short

    ''' <summary>
    ''' The four metrics are independent Doubles that start at 0, and nothing here enforces an order
    ''' such as MetricaQ1 not exceeding MetricaQ2.
    ''' </summary>
    Private mMetricaQ1 As Double
    Private mMetricaQ2 As Double
    Private mMetricaQ3 As Double
    Private mMetricaQ4 As Double

    '{ Propriedades
    Public Property Codigo() As Short
        Get
            Return mCodigo
        End Get
        Set(ByVal value As Short)
            mCodigo = value
        End Set
    End Property
    Public Property Descricao() As String
        Get
            Return mDescricao
        End Get
        Set(ByVal value As String)
            mDescricao = value
        End Set
    End Property
    Public Property Desativado() As Short
        Get
            Return mDesativado
        End Get
        Set(ByVal value As Short)
            mDesativado = value
        End Set
    End Property
    Public Property TipoGrafico() As Short
        Get
            Return mTipoGrafico
        End Get
        Set(ByVal value As Short)
            mTipoGrafico = value
        End Set
    End Property

    Public Property MetricaQ1() As Double
        Get
            Return mMetricaQ1
        End Get
        Set(ByVal value As Double)
            mMetricaQ1 = value
        End Set
    End Property
    Public Property MetricaQ2() As Double
        Get
            Return mMetricaQ2
        End Get
        Set(ByVal value As Double)
            mMetricaQ2 = value
        End Set
    End Property
    Public Property MetricaQ3() As Double
        Get
            Return mMetricaQ3
        End Get
        Set(ByVal value As Double)
            mMetricaQ3 = value
        End Set
    End Property
    Public Property MetricaQ4() As Double
        Get
            Return mMetricaQ4
        End Get
        Set(ByVal value As Double)
            mMetricaQ4 = value
        End Set
    End Property


End Class
