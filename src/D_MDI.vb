''' <summary>
''' Routines of the main window: the approval flow of a portal routine, the screen recorder and
''' the customer's licence, which the licence server must give and confirm.
''' </summary>
Module D_MDI
    ''' <summary>
    ''' Version of the customer's licence, shown in the status bar; empty while the licence server
    ''' has given none.
    ''' </summary>
    Public gVersaoLicenca As String = ""
    Private mChaveCliente As String = ""

    ''' <summary>
    ''' True when an approval flow is registered for the portal routine.
    ''' </summary>
    Public Function ExisteRotina(ByVal pRotina As hTipoRotina) As Boolean
        Dim oCmd As New ADODB.Command
        oCmd.ActiveConnection = HSIS.BDConexao
        oCmd.CommandText = "SELECT TipoRotina FROM FLUXO_APROVACAO_ROTINA WHERE TipoRotina = ?"
        oCmd.Parameters.Append(oCmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(pRotina)))
        ExisteRotina = Not oCmd.Execute().EOF
    End Function

    ''' <summary>
    ''' Starts the screen recorder.
    ''' </summary>
    Public Sub sAbreGravador()
        Shell("GravaTela.exe", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Asks the licence server for the customer's key and licensed version; says so when it gives
    ''' none.
    ''' </summary>
    Public Function fBuscaChaveClienteNaMitadex() As Boolean
        fBuscaChaveClienteNaMitadex = CRLicenca.CR_fBuscaChaveCliente(HSIS.CustomID, mChaveCliente, gVersaoLicenca)
        If Not fBuscaChaveClienteNaMitadex Then
            MsgBox("A chave de licença do cliente não foi obtida do servidor de licenças.", MsgBoxStyle.Exclamation, "Licença")
        End If
    End Function

    ''' <summary>
    ''' True when the licence server confirms the customer's key.
    ''' </summary>
    Public Function fVerificaChaveCripto() As Boolean
        fVerificaChaveCripto = CRLicenca.CR_fVerificaChave(HSIS.CustomID, mChaveCliente)
    End Function
End Module
