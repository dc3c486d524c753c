' Stand-in for the maker's data-class templates (CR77Bd / CR77Glb), which can't be had here: the
' return codes, error numbers, save modes and execute options that the program's data classes use.
Namespace CR77Bd

    Public Enum RetFuncao As Short
        OK = 0
        NaoExiste = 1
        RetFalhou = 2
    End Enum

    Public Enum gCR77EnumModoBD As Short
        Salva_Auto_Modo_Alteracao = 0
        Salva_Auto_Modo_Inclusao = 1
    End Enum

    Public Module CR77BdGlobais
        Public Const NaoExiste As Short = RetFuncao.NaoExiste
        Public Const BANCO_NAO_INFORMADO As Short = -1
        Public Const SQLGRV_MODO_INSERT As Short = gCR77EnumModoBD.Salva_Auto_Modo_Inclusao
        ' Flags of oErr.CR_ExibeErros: a database error offers to retry; a message only OK.
        Public Const DB_ERROS As Short = 5
        Public Const MB_OK As Short = 0
        ' Error numbers of the catalogue (oErr shows their text).
        Public Const CR_ERRO_CDCLSSNCNX As Integer = 1002
        Public Const ERR_DB_NAO_INFORMADO As Integer = 1020
        Public Const ERR_DB_ERRO_ABRIR_SET As Integer = 1019
        Public Const ERR_DB_REG_NAO_EXISTE As Integer = 45
        Public Const ERR_DB_CHAVE_JAEXISTE As Integer = 15
        Public Const ERR_CLS_SEM_BUSCACHAVE As Integer = 1021
    End Module

End Namespace
