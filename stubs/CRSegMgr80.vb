' Stand-in for CRSegMgr80, the maker's security library, which can't be had here. A user's rights
' live in the database (src/db/sistema.sql): SEG_RECURSO_USUARIO gives a privilege string per
' module resource, one character a right ("1" granted): 1 read, 2 include/edit, 3 delete, 4 print.

Namespace CRSegMgr80

    ''' <summary>A right checked by CR_f76ChecaUsrPriv; the program spells each one several ways.</summary>
    Public Enum crEnumPrivilegios
        crPrivAcessoTotal = 0
        crPrivleitura = 1
        crPrivInclui = 2
        crPrivEdicao = 2
        crPrivEdita = 2
        crPrivAltera = 2
        crPrivAlter = 2
        crPRIVEDIT = 2
        crEditar = 2
        crALTERAR = 2
        PrivEdita = 2
        PrivEditar = 2
        priv_Edit = 2
        crpEdita = 2
        crPrivExclui = 3
        crPrivExclusao = 3
        crPRIVEXCLUIR = 3
        crExcluir = 3
        crDELETAR = 3
        PrivExclui = 3
        priv_Exclui = 3
        crpExclui = 3
        crPrivImprime = 4
        crEnumPrivImprime = 4
        priv_Print = 4
        crPrivRelatorio = 4
        crPrivExecutar = 4
    End Enum

    Public Enum crEnumModoBusca
        crBuscaFull = 0
    End Enum

    Public Enum crEnumBuscaRecurso
        crEncontrado = 0
        crFimRecursos = 1
        crSemRecursoLiberado = 2
    End Enum

    ''' <summary>The resources that a user has in a module, read one at a time.</summary>
    Public Class RecursoSistema
        Public NroModulo As Short
        Public CodUsuario As String = ""
        Public CustomID As String = ""
        Private mRs As ADODB.Recordset
        Private mRetorno As crEnumBuscaRecurso = crEnumBuscaRecurso.crFimRecursos

        Public ReadOnly Property Retorno As crEnumBuscaRecurso
            Get
                Return mRetorno
            End Get
        End Property

        Public ReadOnly Property ItemID As String
            Get
                Return "" & mRs.Fields("ItemID").Value
            End Get
        End Property

        Public ReadOnly Property PrivilegioIndividual As String
            Get
                Return "" & mRs.Fields("Privilegio").Value
            End Get
        End Property

        Public Sub BuscaRecurso(ByVal pModo As crEnumModoBusca)
            mRs = CRLib80.Consulta("SELECT ItemID, Privilegio FROM SEG_RECURSO_USUARIO WHERE NroModulo = ? AND CodUsuario = ? ORDER BY ItemID", NroModulo, CodUsuario)
            mRetorno = If(mRs.EOF, crEnumBuscaRecurso.crSemRecursoLiberado, crEnumBuscaRecurso.crEncontrado)
        End Sub

        Public Sub BuscaProximo(ByVal pModo As crEnumModoBusca)
            mRs.MoveNext()
            mRetorno = If(mRs.EOF, crEnumBuscaRecurso.crFimRecursos, crEnumBuscaRecurso.crEncontrado)
        End Sub
    End Class

    Public Class CRSeguranca
        ''' <summary>How the user is restricted in the company (0 company, 1 branch, 2 lotação).</summary>
        Public Function CR_TipoRestricao(ByVal pCodEmpresa As String) As Integer
            Return CInt(Val(CRLib80.Valor("SELECT TipoRestricao FROM SEG_USUARIO_EMPRESA WHERE CodUsuario = ? AND CodEmpresa = ?", CRSessao.UsrNome, pCodEmpresa)))
        End Function
    End Class

    Public Module CRSegGlobais
        Public oSegMgr As New CRSeguranca
    End Module

End Namespace
