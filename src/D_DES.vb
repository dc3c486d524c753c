''' <summary>
''' Keeps globals shared across the program and runs the startup access check, error display, code
''' parsing and e-mail list building that use them. D_fVerificaAcesso builds a 25-entry resource
''' table in D_Rec and seeds every entry with the user's level privilege. It then overrides entries
''' with the individual privileges returned by the CRSegMgr80 search. Finally it walks the table to
''' copy privileges into D_Priv and disable FMDI menu items the user may not read. Errors in the
''' access check and in sEnviaEmail are shown through oErr.CR_ExibeErros, sEnviaEmail reaching it
''' through J_sExibeMsg. sEnviaEmail turns the people returned by a parameter search into a 1-based
''' array of TD_CtlEmailAvaliacao rows.
''' </summary>
Module D_DES
    Public G_Avaliadores As Collection
    Public G_Type_Avaliadores As New Type_Avaliadores(True)
    ''' <summary>
    ''' Working table for D_fVerificaAcesso only: it is sized, filled and erased inside that call,
    ''' so other code cannot rely on it afterwards.
    ''' </summary>
    Public D_Rec() As TD_Recurso
    ''' <summary>
    ''' Per-resource privileges copied out of D_Rec during the access check; unlike D_Rec it keeps
    ''' its values after D_fVerificaAcesso returns.
    ''' </summary>
    Public D_Priv As TD_Privilegio
    Public T_aveCodPessoa As Integer
    Public T_aveNomePessoa As String = ""
    Public T_aveNroMatric As Integer

    Public T_aveCodEvento As String = ""
    Public T_aveCodCurso As String = ""

    ''' <summary>
    ''' Declared As New, so the object exists as soon as the module is initialised and every caller
    ''' shares the same instance.
    ''' </summary>
    Public oFator As New CRFatorMgr80.CRGerenciadorFatores

    Public S_edlCodFicha As String = ""
    Public S_edlDenomFicha As String = ""
    Public T_TamMinSenha As Short
    Public T_Tab() As TD_Tabulacao


    ''' <summary>
    ''' Formats a caption from the title and the error's Source and passes the error number and
    ''' description to oErr.CR_ExibeErros, with a last argument of 1 or 0 depending on the help
    ''' file.
    ''' </summary>
    Public Function J_sExibeMsg(ByVal objErr As ErrObject, ByVal Titulo As String)
        Dim Retorno As Object
        Dim nRet As Short
        Dim sMsg As String = ""

        ' Only the exact help file text "HUMANUS" selects 1; any other value, including an empty
        ' one, passes 0.
        If objErr.HelpFile = "HUMANUS" Then
            nRet = 1
        Else
            nRet = 0
        End If

        ' For example, Titulo "sEnviaEmail" with Source "Proj" gives the caption "sEnviaEmail
        ' [Proj]".
        sMsg = Titulo & " [" & objErr.Source & "]"
        nRet = oErr.CR_ExibeErros(objErr.Number, objErr.Description, 16, sMsg, nRet)
        Return Retorno
    End Function
    ''' <summary>
    ''' Returns False when the security search finds no released resource or when any error occurs;
    ''' otherwise returns True after disabling the menus the user may not use.
    ''' </summary>
    Public Function D_fVerificaAcesso() As Boolean

        On Error GoTo L_Err

        ' Starts as True so that a user whose UsrNivel is 0 skips every check below and is let
        ' through with all menus left as they were.
        D_fVerificaAcesso = True
        Dim criaRecSistema As New CRSegMgr80.RecursoSistema

        Dim i As Short, podeCadastrar As Boolean, podeAvaliar As Boolean
        Dim podeTabelas As Short, podeRelatorios As Boolean, podeCadastroExc As Short

        With HSIS

            If .UsrNivel <> 0 Then

                ' ReDim (25) gives indices 0 to 25; only 0 to 24 are filled and read, so slot 25
                ' stays unused.
                ReDim D_Rec(25)

                ' Every resource first inherits the user's level privilege; the search below
                ' replaces it only for resources that have an individual privilege.
                For i = 0 To 24
                    D_Rec(i).Privilegio = .UsrPrivilegioNivel
                Next i
                VBLibrary.VB6Methods.DoEvents6()
                ' The index order is significant: each parent resource (CADASTRO at 0, PESQCLIMA
                ' at 8, AVALIACAO at 14, RELAT at 21) sits before its children, so the second loop
                ' sets the parent flag before any child reads it.
                D_Rec(0).CodRecurso = "CADASTRO"
                D_Rec(1).CodRecurso = "COMPET"
                D_Rec(2).CodRecurso = "NIVEL"
                D_Rec(3).CodRecurso = "TENDENCIA"
                D_Rec(4).CodRecurso = "AVALIADOR"
                D_Rec(5).CodRecurso = "PARAM"
                D_Rec(6).CodRecurso = "CONCEITOAV"
                D_Rec(7).CodRecurso = "ESCALAAV"
                D_Rec(8).CodRecurso = "PESQCLIMA"
                D_Rec(9).CodRecurso = "PCLITIPQST"
                D_Rec(10).CodRecurso = "PCLIGRPQST"
                D_Rec(11).CodRecurso = "PCLICADQST"
                D_Rec(12).CodRecurso = "PCLIMONTFI"
                D_Rec(13).CodRecurso = "PCLICONTRL"
                D_Rec(14).CodRecurso = "AVALIACAO"
                D_Rec(15).CodRecurso = "FICHA"
                D_Rec(16).CodRecurso = "EMISSAO"
                D_Rec(17).CodRecurso = "LIBERA"
                D_Rec(18).CodRecurso = "TABULA"
                D_Rec(19).CodRecurso = "AVALFICHAS"
                D_Rec(20).CodRecurso = "AVEXCFICHA"
                D_Rec(21).CodRecurso = "RELAT"
                D_Rec(22).CodRecurso = "RELGERAL"
                D_Rec(23).CodRecurso = "RELPCLITAB"
                D_Rec(24).CodRecurso = "RELESP"


                With criaRecSistema
                    .NroModulo = HSIS.NroModulo
                    .CodUsuario = HSIS.UsrNome
                    .CustomID = HSIS.CustomID

                    ' Starts a full search for this module, user and CustomID; the results are
                    ' then read one at a time through ItemID, PrivilegioIndividual and Retorno.
                    .BuscaRecurso(CRSegMgr80.crEnumModoBusca.crBuscaFull)
                    ' With no released resource the function returns False immediately, before any
                    ' menu is touched.
                    If .Retorno = CRSegMgr80.crEnumBuscaRecurso.crSemRecursoLiberado Then

                        D_fVerificaAcesso = False
                        GoTo ExitProcedure

                    End If

                    ' Keeps reading results while Retorno reports a found item; any other Retorno
                    ' value ends the loop.
                    Do While (.Retorno = CRSegMgr80.crEnumBuscaRecurso.crEncontrado)

                        ' ItemIDs not listed here are ignored, and a code returned twice leaves
                        ' the privilege of the last occurrence.
                        Select Case criaRecSistema.ItemID
                            Case "CADASTRO"
                                D_Rec(0).Privilegio = .PrivilegioIndividual

                            Case "COMPET"
                                D_Rec(1).Privilegio = .PrivilegioIndividual
                            Case "NIVEL"
                                D_Rec(2).Privilegio = .PrivilegioIndividual
                            Case "TENDENCIA"
                                D_Rec(3).Privilegio = .PrivilegioIndividual
                            Case "AVALIADOR"
                                D_Rec(4).Privilegio = .PrivilegioIndividual
                            Case "PARAM"
                                D_Rec(5).Privilegio = .PrivilegioIndividual
                            Case "CONCEITOAV"
                                D_Rec(6).Privilegio = .PrivilegioIndividual
                            Case "ESCALAAV"
                                D_Rec(7).Privilegio = .PrivilegioIndividual
                            Case "PESQCLIMA"
                                D_Rec(8).Privilegio = .PrivilegioIndividual

                            Case "PCLITIPQST"
                                D_Rec(9).Privilegio = .PrivilegioIndividual
                            Case "PCLIGRPQST"
                                D_Rec(10).Privilegio = .PrivilegioIndividual
                            Case "PCLICADQST"
                                D_Rec(11).Privilegio = .PrivilegioIndividual
                            Case "PCLIMONTFI"
                                D_Rec(12).Privilegio = .PrivilegioIndividual
                            Case "PCLICONTRL"
                                D_Rec(13).Privilegio = .PrivilegioIndividual

                            Case "AVALIACAO"
                                D_Rec(14).Privilegio = .PrivilegioIndividual
                            Case "FICHA"
                                D_Rec(15).Privilegio = .PrivilegioIndividual
                            Case "EMISSAO"
                                D_Rec(16).Privilegio = .PrivilegioIndividual
                            Case "LIBERA"
                                D_Rec(17).Privilegio = .PrivilegioIndividual
                            Case "TABULA"
                                D_Rec(18).Privilegio = .PrivilegioIndividual
                            Case "AVALFICHAS"
                                D_Rec(19).Privilegio = .PrivilegioIndividual
                            Case "AVEXCFICHA"
                                D_Rec(20).Privilegio = .PrivilegioIndividual

                            Case "RELAT"
                                D_Rec(21).Privilegio = .PrivilegioIndividual
                            Case "RELGERAL"
                                D_Rec(22).Privilegio = .PrivilegioIndividual
                            Case "RELPCLITAB"
                                D_Rec(23).Privilegio = .PrivilegioIndividual
                            Case "RELESP"
                                D_Rec(24).Privilegio = .PrivilegioIndividual
                        End Select

                        ' Advances the search; this call updates Retorno, which the loop condition
                        ' tests.
                        .BuscaProximo(CRSegMgr80.crEnumModoBusca.crBuscaFull)
                        VBLibrary.VB6Methods.DoEvents6()
                    Loop
                End With

                'LIBERA RECURSOS DE ACORDO COM O PRIVILEGIO DE CADA USUARIO

                For i = 0 To 24

                    ' Menus are only ever disabled here, never re-enabled, so the result depends
                    ' on their state before the call.
                    Select Case D_Rec(i).CodRecurso
                        Case "CADASTRO"
                            ' A user without read access to CADASTRO loses the whole Cadastros
                            ' menu, and podeCadastrar stays False so the entries from 1 to 7 are
                            ' skipped.
                            If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                FMDI.mnuCadastros.Enabled = False
                                podeCadastrar = False
                            Else
                                podeCadastrar = True
                            End If

                        Case "COMPET"
                            ' When the parent is denied, the D_Priv field is not assigned at all
                            ' and keeps whatever value it held before this call.
                            If podeCadastrar Then
                                D_Priv.Compet = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadOpc(0).Enabled = False
                                End If
                            End If

                        Case "NIVEL"
                            If podeCadastrar Then
                                D_Priv.Nivel = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadOpc(1).Enabled = False
                                End If
                            End If
                        Case "TENDENCIA"
                            If podeCadastrar Then
                                D_Priv.TENDENCIA = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadOpc(2).Enabled = False
                                End If
                            End If

                        Case "AVALIADOR"
                            If podeCadastrar Then
                                D_Priv.AVALIADOR = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadOpc(4).Enabled = False
                                End If
                            End If

                        Case "PARAM"
                            If podeCadastrar Then
                                D_Priv.PARAM = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadOpc(7).Enabled = False
                                End If
                            End If

                        Case "CONCEITOAV"
                            If podeCadastrar Then
                                D_Priv.CONCEITOAV = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadOpc(9).Enabled = False
                                End If
                            End If

                        Case "ESCALAAV"
                            If podeCadastrar Then
                                D_Priv.ESCALAAV = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadOpc_010.Enabled = False
                                End If
                            End If

                        ' The climate-survey group does not depend on CADASTRO; it sets its own
                        ' gate, podeCadastroExc, to 0 when read access is granted and to 1
                        ' otherwise.
                        Case "PESQCLIMA"

                            If podeTabelas = 0 Then
                                If CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    podeCadastroExc = 0
                                Else
                                    FMDI.mnuCadOpc_012.Enabled = False
                                    podeCadastroExc = 1
                                End If
                            Else
                                podeCadastroExc = 1
                            End If

                        Case "PCLITIPQST"
                            ' With podeCadastroExc at 1 the climate entries from 9 to 13 neither
                            ' update D_Priv nor change their menu items, since the parent menu is
                            ' already disabled.
                            If podeCadastroExc = 0 Then
                                D_Priv.TipoQuestao = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadAvalClimaOpc(0).Enabled = False
                                End If
                            End If

                        Case "PCLIGRPQST"
                            If podeCadastroExc = 0 Then
                                D_Priv.GrupoQuestao = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadAvalClimaOpc(1).Enabled = False
                                End If
                            End If

                        Case "PCLICADQST"
                            If podeCadastroExc = 0 Then
                                D_Priv.CadQuestao = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadAvalClimaOpc(2).Enabled = False
                                End If
                            End If

                        Case "PCLIMONTFI"
                            If podeCadastroExc = 0 Then
                                D_Priv.MontFicha = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadAvalClimaOpc(4).Enabled = False
                                End If
                            End If

                        Case "PCLICONTRL"
                            If podeCadastroExc = 0 Then
                                D_Priv.Controle = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuCadAvalClimaOpc(6).Enabled = False
                                End If
                            End If

                        ' Same parent pattern as CADASTRO: denying AVALIACAO disables mnuAvaliacao
                        ' and blocks entries 15 to 20 through podeAvaliar.
                        Case "AVALIACAO"
                            If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                FMDI.mnuAvaliacao.Enabled = False
                                podeAvaliar = False

                            Else
                                podeAvaliar = True
                            End If

                        Case "FICHA"
                            If podeAvaliar Then
                                D_Priv.FICHA = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuAvalOpc(0).Enabled = False
                                End If
                            End If
                        Case "EMISSAO"
                            If podeAvaliar Then
                                D_Priv.EMISSAO = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuAvalOpc(3).Enabled = False
                                End If
                            End If
                        Case "LIBERA"
                            If podeAvaliar Then
                                D_Priv.LIBERA = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuAvalOpc(4).Enabled = False
                                End If
                            End If
                        Case "TABULA"
                            If podeAvaliar Then
                                D_Priv.TABULA = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuAvalOpc(6).Enabled = False
                                End If
                            End If

                        Case "AVALFICHAS"
                            If podeAvaliar Then
                                D_Priv.AVALFICHAS = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuAvalOpc(11).Enabled = False
                                End If
                            End If

                        Case "AVEXCFICHA"
                            If podeAvaliar Then
                                D_Priv.AVEXCFICHA = D_Rec(i).Privilegio
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                    FMDI.mnuAvalOpc(12).Enabled = False
                                End If
                            End If

                        ' Parent of the report entries 22 to 24; podeRelatorios gates them the
                        ' same way.
                        Case "RELAT"
                            If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivleitura, 1) Then
                                FMDI.mnuRelat.Enabled = False
                                podeRelatorios = False
                            Else
                                podeRelatorios = True
                            End If

                        Case "RELGERAL"
                            If podeRelatorios Then
                                D_Priv.RELGERAL = D_Rec(i).Privilegio
                                ' Report items test for crPrivAcessoTotal rather than
                                ' crPrivleitura, so a read-only privilege disables them.
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAcessoTotal, 1) Then
                                    FMDI.mnuOpcRel(0).Enabled = False
                                End If
                            End If
                        Case "RELPCLITAB"
                            If podeRelatorios Then
                                ' RELPCLITAB and RELESP only affect their menu items; neither
                                ' stores its privilege in D_Priv.
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAcessoTotal, 1) Then
                                    FMDI.mnuOpcRel(4).Enabled = False
                                End If
                            End If
                        Case "RELESP"
                            If podeRelatorios Then
                                If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAcessoTotal, 1) Then
                                    FMDI.mnuOpcRel(6).Enabled = False
                                End If
                            End If
                    End Select
                    VBLibrary.VB6Methods.DoEvents6()

                Next i

            End If

        End With

' Both the normal path and the error handler end here, so the release of the search object and the
' erasing of D_Rec happen on every exit.
ExitProcedure:
        criaRecSistema = Nothing

        ' D_Rec is cleared here, so its contents cannot be read after the function returns; only
        ' D_Priv and the menu states remain.
        VBLibrary.VB6ArrayMethods.Erase6(D_Rec)
        Exit Function

L_Err:
        ' Any runtime error shows the message with the caption "Verificação de Acesso" and turns
        ' the result into False, even if some menus were already disabled.
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Verificação de Acesso", 0)
        D_fVerificaAcesso = False
        Resume ExitProcedure
    End Function

    ''' <summary>
    ''' Returns the part of a "code-description" entry before the first hyphen, or the whole text
    ''' when there is no hyphen.
    ''' </summary>
    Public Function ExtraiCodigo(ByVal pRegistro As String) As String


        ' Empty or whitespace-only input returns an empty string.
        If Trim(pRegistro) = "" Then
            ExtraiCodigo = ""
        Else
            Dim i As Short
            ' InStr is 1-based, so i is the hyphen's position and Left takes the i - 1 characters
            ' before it; a leading hyphen gives an empty result.
            i = InStr(pRegistro, "-")
            If i > 0 Then
                ' For example, "012-Gerente" has its hyphen at position 4, giving Left(…, 3) =
                ' "012"; surrounding spaces are kept, so "12 - X" returns "12 ".
                ExtraiCodigo = Microsoft.VisualBasic.Left(pRegistro, i - 1)
            Else
                ExtraiCodigo = pRegistro
            End If
        End If

    End Function


    ''' <summary>
    ''' Fills pVetor with one row per person whose supervisor has a non-blank e-mail, using the
    ''' people returned by the parameter search for the given type, edition, level and period.
    ''' </summary>
    Public Sub sEnviaEmail(ByRef pForm As VBLibrary.VB6Form, ByVal pTipoEmail As Short, ByVal pEdicao As String, ByVal pCodNivel As Short, ByVal pPeriodo As Short, ByRef pVetor() As TD_CtlEmailAvaliacao)

        On Error GoTo L1
        Dim nCont As Short
        Dim objParam As New o77WebCadAvdParametros
        Dim objFichaPessoa As o77FichaPessoaEmail
        Dim Parametro As Collection
        Dim Param As o77WebAvdParametros

        ' Resets the caller's array to a single unused slot 0; real rows start at index 1, so
        ' UBound(pVetor) equals the number of rows added.
        ReDim pVetor(0)

        With objParam
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            ' Returns a collection of parameter objects, each optionally holding a collection of
            ' people; a Nothing result leaves pVetor with only slot 0.
            Parametro = .BuscaPessoasConformeParametros(pTipoEmail, pEdicao, pCodNivel, pPeriodo)
            If Not IsNothing(Parametro) Then
                For Each Param In Parametro
                    If Param.PessoasFichaEmail IsNot Nothing Then
                        For Each objFichaPessoa In Param.PessoasFichaEmail

                            If Trim(objFichaPessoa.EmailSuperv) <> "" Then '... Garante que nao vai mandar email para e-mail em branco
                                ' nCont is a Short, so it also serves as the index of the new row;
                                ' for example, three valid people give rows 1, 2 and 3.
                                nCont += 1
                                ' Grows the array by one element per accepted person while
                                ' Preserve keeps the rows already written.
                                ReDim Preserve pVetor(nCont)
                                With pVetor(nCont)
                                    ' TipoEmail is always 8 for every row, whatever pTipoEmail
                                    ' was; pTipoEmail only steers the search.
                                    .TipoEmail = 8 '--- Conteudo setado qdo o email do usar é enviado e atualizado na avaliação
                                    ' Every row built in one call gets the same processing date,
                                    ' today's date formatted as text.
                                    .DataProcesso = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                                    .DataInicio = objFichaPessoa.DataInicio
                                    .DataFim = objFichaPessoa.DataFim
                                    .Edicao = objFichaPessoa.Edicao
                                    .CodNivel = objFichaPessoa.CodNivel
                                    .Periodo = objFichaPessoa.Periodo

                                    .FimAvalAuto = objFichaPessoa.FimAvalAuto
                                    .FimAvalGestor = objFichaPessoa.FimAvalGestor
                                    .FimAvalFinal = objFichaPessoa.FimAvalFinal

                                    .CodPessoaSuperv = objFichaPessoa.CodPessoaSuperv
                                    .MatriculaSuperv = objFichaPessoa.MatriculaSuperv
                                    .NomeSuperv = objFichaPessoa.NomeSuperv
                                    .EmailSuperv = objFichaPessoa.EmailSuperv
                                    .CodPessoa = objFichaPessoa.CodPessoa
                                    .Matricula = objFichaPessoa.Matricula
                                    .Nome = objFichaPessoa.Nome
                                    .Email = objFichaPessoa.Email
                                    .CodEmpresa = objFichaPessoa.CodEmpresa
                                    .DenEmpresa = objFichaPessoa.DenEmpresa
                                    .NroFilial = objFichaPessoa.NroFilial
                                    .DenFilial = objFichaPessoa.DenFilial
                                    .P_EmpLotac = objFichaPessoa.P_EmpLotac
                                    .CodLotacao = objFichaPessoa.CodLotacao
                                    .DenLotacao = objFichaPessoa.DenLotacao
                                    .P_EmpCargo = objFichaPessoa.P_EmpCargo
                                    .CodCargo = objFichaPessoa.CodCargo
                                    .DenCargo = objFichaPessoa.DenCargo
                                End With
                            End If
                        Next
                        ' Runs once per parameter group after all of its people are copied, not
                        ' once per person.
                        VBLibrary.VB6Methods.DoEvents6()
                    End If
                Next
            End If
        End With

' Reached after success and after an error alike; only the local references are released, and
' pVetor keeps whatever rows were added.
ExitProcedure:
        Parametro = Nothing
        Param = Nothing
        objFichaPessoa = Nothing
        Exit Sub

' On any error the message is shown with the title "sEnviaEmail" and the routine returns normally,
' so the caller receives a possibly partial pVetor and no error.
L1:
        J_sExibeMsg(Err, "sEnviaEmail")
        Resume ExitProcedure


    End Sub

End Module
