-- AvlDsp schema (MariaDB): the module's tables and the columns it uses of the wider system's tables.
SET default_storage_engine = InnoDB;

CREATE TABLE EMPRESA (
  empCodEmpresa VARCHAR(3) NOT NULL, empRazaoSocial VARCHAR(70) NOT NULL DEFAULT '',
  PRIMARY KEY (empCodEmpresa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE EMPRESA_DESCRITOR (
  dcrCodEmpresa VARCHAR(3) NOT NULL, dcrCodEmpCargo VARCHAR(3), dcrCodEmpLotac VARCHAR(3),
  PRIMARY KEY (dcrCodEmpresa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE FILIAL (
  filCodEmpresa VARCHAR(3) NOT NULL, filNroFilial SMALLINT NOT NULL, filNomeFilial VARCHAR(40) NOT NULL DEFAULT '',
  filHabilitado SMALLINT,
  PRIMARY KEY (filCodEmpresa, filNroFilial)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE LOTACAO (
  lotCodEmpresa VARCHAR(3) NOT NULL, lotCodLotacao VARCHAR(17) NOT NULL, lotDenominacao VARCHAR(70) NOT NULL DEFAULT '',
  lotHabilitado SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (lotCodEmpresa, lotCodLotacao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE CES_GRUPO_ATIVIDADE (
  CodEmpresa VARCHAR(3) NOT NULL, CodGrupo VARCHAR(8) NOT NULL, Denominacao VARCHAR(70) NOT NULL DEFAULT '',
  PRIMARY KEY (CodEmpresa, CodGrupo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE CES_CARGO (
  CodEmpresa VARCHAR(3) NOT NULL, CodCargo VARCHAR(8) NOT NULL, Denominacao VARCHAR(70) NOT NULL DEFAULT '',
  Habilitado SMALLINT NOT NULL DEFAULT 0, ElegivelAvalCompet SMALLINT NOT NULL DEFAULT 1,
  ElegivelAvalMetas SMALLINT NOT NULL DEFAULT 1,
  PRIMARY KEY (CodEmpresa, CodCargo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE CES_CLASSE_CARGO (
  CodEmpresa VARCHAR(3) NOT NULL, CodCargo VARCHAR(8) NOT NULL, CodGrupo VARCHAR(8),
  PRIMARY KEY (CodEmpresa, CodCargo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE SITUACAO (
  cadCodDetAssunto VARCHAR(2) NOT NULL, cadDenominacao VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (cadCodDetAssunto)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE TIPO_PESSOA (
  tppCodTipoPessoa VARCHAR(2) NOT NULL, tppDenominacao VARCHAR(30) NOT NULL DEFAULT '',
  tppPesFisCadastro SMALLINT NOT NULL DEFAULT 0, tppCodAgrupMatr VARCHAR(10),
  PRIMARY KEY (tppCodTipoPessoa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE TIPCONTR (
  Codigo VARCHAR(3) NOT NULL, Descricao VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (Codigo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE MATRICULA_EXTERNA (
  mteCodPessoa INT NOT NULL, mteCodEmpresa VARCHAR(3), mteNroFilial SMALLINT, mteNroMatrExterno INT,
  mteNomeExtenso VARCHAR(70), mteUltSituacao VARCHAR(2) NOT NULL DEFAULT '', mteCodAgrupMatr VARCHAR(10),
  mteCandidato SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (mteCodPessoa), KEY (mteCodEmpresa, mteNroFilial)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE PESSOA_PESS (
  pesCodPessoa INT NOT NULL, pesTipoPessoa VARCHAR(2), pesEmail VARCHAR(100), peslogin VARCHAR(40),
  pesUserID VARCHAR(40), pesMatrExterna INT, pesNomeExtenso VARCHAR(70),
  PRIMARY KEY (pesCodPessoa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE PESSOA_FUNC (
  pfuCodPessoa INT NOT NULL, pfuCodPessoaSuperv INT, pfuCodLotacao VARCHAR(17), pfuDtInicioContrato DATE,
  pfuDtTermProrrogContr DATE, pfuTipoContrato VARCHAR(3),
  PRIMARY KEY (pfuCodPessoa), KEY (pfuCodPessoaSuperv)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE PESSOA_FIS_FUNC (
  pffCodPessoa INT NOT NULL, pffCodCargo VARCHAR(8), pffDtRescisao DATE,
  PRIMARY KEY (pffCodPessoa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE HIST_AFASTAMENTO (
  hafCodPessoa INT NOT NULL, hafDataInicioAfast DATE NOT NULL, hafDataRetorno DATE, hafTipoAfastamento VARCHAR(2),
  PRIMARY KEY (hafCodPessoa, hafDataInicioAfast)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE EML_AVISO (
  emlCodPessoa INT NOT NULL, emlCodAviso INT NOT NULL, emlDataEnvio DATE,
  KEY (emlCodPessoa, emlCodAviso, emlDataEnvio)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE SIS_CONTROLE_SERVICO (
  Versao VARCHAR(4) NOT NULL, NroServico INT NOT NULL,
  PRIMARY KEY (Versao, NroServico)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE PARAMETRO_INSTALACAO (
  parInsNroSequencial SMALLINT NOT NULL, parInsNomeParametro VARCHAR(50), parInsConteudoParam VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (parInsNroSequencial)) DEFAULT CHARSET=utf8mb4;

CREATE TABLE ADC_GRUPO_ESCALAS (
  CodGrupo VARCHAR(8) NOT NULL, Descricao VARCHAR(50), Desativado SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodGrupo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_ESCALA_NOTAS (
  CodGrupoEscala VARCHAR(8) NOT NULL, CodEscala INT NOT NULL, Descricao VARCHAR(50),
  ValorIni DECIMAL(15,4), ValorFim DECIMAL(15,4), OrdemGrauEquiv SMALLINT,
  PRIMARY KEY (CodGrupoEscala, CodEscala)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_GRUPO_CONCEITOS (
  CodGrupo VARCHAR(8) NOT NULL, Descricao VARCHAR(50), Desativado SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodGrupo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_CONCEITO_AVALIACAO (
  CodGrupo VARCHAR(8) NOT NULL, CodConceito SMALLINT NOT NULL, Descricao VARCHAR(50), NroPontos SMALLINT,
  PRIMARY KEY (CodGrupo, CodConceito)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_COMPETENCIA (
  CodCompetencia VARCHAR(8) NOT NULL, Denominacao VARCHAR(70),
  Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250),
  Descricao04 VARCHAR(250), Descricao05 VARCHAR(250), Descricao06 VARCHAR(250),
  CodGrupoEscala VARCHAR(8), CodPessoaVinculada INT, ExibePortal SMALLINT, Edicao VARCHAR(10),
  PRIMARY KEY (CodCompetencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_COMPETENCIA_ITEM (
  CodCompetencia VARCHAR(8) NOT NULL, CodItem VARCHAR(8) NOT NULL, Denominacao VARCHAR(70),
  Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250),
  Descricao04 VARCHAR(250), Descricao05 VARCHAR(250), Descricao06 VARCHAR(250),
  CodGrupoConceitos VARCHAR(8), Desativada SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodCompetencia, CodItem)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_GRUPO_TENDENCIA_AVALIACAO (
  Codigo INT NOT NULL, Descricao VARCHAR(50), Desativado SMALLINT NOT NULL DEFAULT 0, TipoGrafico SMALLINT,
  MetricaQ1 DECIMAL(15,4), MetricaQ2 DECIMAL(15,4), MetricaQ3 DECIMAL(15,4), MetricaQ4 DECIMAL(15,4),
  PRIMARY KEY (Codigo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_TENDENCIA_AVALIACAO (
  CodGrupo INT NOT NULL, Codigo INT NOT NULL, Descricao VARCHAR(50),
  Recomendacao01 VARCHAR(250), Recomendacao02 VARCHAR(250), Recomendacao03 VARCHAR(250),
  Recomendacao04 VARCHAR(250), Recomendacao05 VARCHAR(250), Recomendacao06 VARCHAR(250),
  PRIMARY KEY (CodGrupo, Codigo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_AVALIADOR (
  CodAvaliador INT NOT NULL, NomeAvaliador VARCHAR(70), CodPessoa INT NOT NULL DEFAULT 0,
  Usuario VARCHAR(40) NOT NULL DEFAULT '', Pwd VARCHAR(10) NOT NULL DEFAULT '', PwdTemp VARCHAR(10),
  Email VARCHAR(70) NOT NULL DEFAULT '', TrocaSenhaProxAc SMALLINT NOT NULL DEFAULT 0,
  Desativado SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodAvaliador)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_AVALIADOR_EMPRESA (
  CodAvaliador INT NOT NULL, CodEmpresa VARCHAR(3) NOT NULL,
  PRIMARY KEY (CodAvaliador, CodEmpresa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_PARAM (
  CodEmpresa VARCHAR(3) NOT NULL, Edicao VARCHAR(10) NOT NULL, NomeAvaliacao VARCHAR(70),
  Abrangencia SMALLINT NOT NULL DEFAULT 0, PesoTotal DECIMAL(15,4) NOT NULL DEFAULT 0, PermiteCadastroPDI SMALLINT,
  Finalizada SMALLINT NOT NULL DEFAULT 0, UsaFichaMetas SMALLINT, CodGrupoTendencias INT NOT NULL DEFAULT 0,
  TipoMetas SMALLINT, DataIniInclusao DATE, DataFimInclusao DATE,
  PRIMARY KEY (CodEmpresa, Edicao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_TIPO_FICHAS (
  CodEmpresa VARCHAR(3) NOT NULL, Edicao VARCHAR(10) NOT NULL, TipoFicha SMALLINT NOT NULL,
  NomeAvaliacao VARCHAR(70), TipoAvaliacao SMALLINT, NroEixo SMALLINT NOT NULL DEFAULT 0,
  PermiteIndividual SMALLINT, UsaConsensual SMALLINT NOT NULL DEFAULT 0, PesoTotal DECIMAL(15,4) NOT NULL DEFAULT 0,
  TipoPeso SMALLINT NOT NULL DEFAULT 0, DataIniInclusao DATE, DataFimInclusao DATE, DataIniRevisao DATE,
  DataFimRevisao DATE, DataIniTabulacao DATE, DataFimTabulacao DATE, PermiteAlterarResposta SMALLINT,
  PermiteAvaliacaoExtra SMALLINT NOT NULL DEFAULT 0, TextoAbertura01 VARCHAR(250), TextoAbertura02 VARCHAR(250),
  TextoFim01 VARCHAR(250), TextoFim02 VARCHAR(250), Q1 SMALLINT NOT NULL DEFAULT 0, Q2 SMALLINT NOT NULL DEFAULT 0,
  Q3 SMALLINT NOT NULL DEFAULT 0, Q4 SMALLINT NOT NULL DEFAULT 0, Finalizada SMALLINT NOT NULL DEFAULT 0,
  QtdMinMetas SMALLINT, QtdMaxMetas SMALLINT, CodGrupoTendencias INT NOT NULL DEFAULT 0, TempoMinAdmissao SMALLINT,
  UsaGrupoConceitos SMALLINT NOT NULL DEFAULT 0, NotificaAvaliador SMALLINT,
  PRIMARY KEY (CodEmpresa, Edicao, TipoFicha)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_PARAM_DET (
  CodEmpresa VARCHAR(3) NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvIdentificacao VARCHAR(100) NOT NULL,
  CodCompetencia VARCHAR(8) NOT NULL, CodItemCompet VARCHAR(8) NOT NULL, TipoAvaliacao SMALLINT NOT NULL DEFAULT 0,
  NroFilial SMALLINT, CodLotacao VARCHAR(17), CodGrupoCargos VARCHAR(8), CodCargo VARCHAR(8),
  CodPessoaAvaliado INT NOT NULL DEFAULT 0, CodPessoaRespons INT, NroItem INT, PesoItem DECIMAL(15,4) NOT NULL DEFAULT 0,
  Finalizada SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodEmpresa, Edicao, ChvIdentificacao, CodCompetencia, CodItemCompet),
  KEY (Edicao, CodPessoaAvaliado), KEY (ChvIdentificacao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_PARAM_DET_TPAVAL (
  CodEmpresa VARCHAR(3) NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvIdentificacao VARCHAR(100) NOT NULL,
  TipoAvaliacao SMALLINT NOT NULL, TipoAvaliador SMALLINT NOT NULL, QtdAvaliadores SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodEmpresa, Edicao, ChvIdentificacao, TipoAvaliacao, TipoAvaliador),
  KEY (ChvIdentificacao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_FICHA_TAB (
  Edicao VARCHAR(10) NOT NULL, ChvIdentificacao VARCHAR(100) NOT NULL, CodAvaliado INT NOT NULL,
  TipoAvaliador INT NOT NULL, CodCompetencia VARCHAR(8) NOT NULL, CodItemCompet VARCHAR(8) NOT NULL,
  CodAvaliador INT NOT NULL DEFAULT -1, CodConceitoSel SMALLINT NOT NULL DEFAULT -1,
  CodConceitoSelConsensual SMALLINT NOT NULL DEFAULT -1, Nota DECIMAL(15,4) NOT NULL DEFAULT -1,
  NotaConsensual DECIMAL(15,4) NOT NULL DEFAULT -1, CodGPConceitoSel VARCHAR(8), CodGPConceitoSelConsensual VARCHAR(8),
  PercentAting DECIMAL(15,4) NOT NULL DEFAULT -1, PercentAtingConsensual DECIMAL(15,4) NOT NULL DEFAULT -1,
  PRIMARY KEY (Edicao, ChvIdentificacao, CodAvaliado, TipoAvaliador, CodCompetencia, CodItemCompet),
  KEY (ChvIdentificacao, CodAvaliado), KEY (Edicao, CodAvaliado)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_FICHA_TAB_COMPLEM (
  Edicao VARCHAR(10) NOT NULL, ChvIdentificacao VARCHAR(100) NOT NULL, CodAvaliado INT NOT NULL,
  CodCompetencia VARCHAR(8) NOT NULL, CodItemCompet VARCHAR(8) NOT NULL, CodAvaliador INT NOT NULL,
  TipoAvaliador INT NOT NULL, TipoComplemento SMALLINT NOT NULL, NroSequencial SMALLINT NOT NULL,
  Conteudo01 VARCHAR(250), Conteudo02 VARCHAR(250), Conteudo03 VARCHAR(250), Conteudo04 VARCHAR(250),
  PRIMARY KEY (Edicao, ChvIdentificacao, CodAvaliado, CodCompetencia, CodItemCompet, CodAvaliador, TipoAvaliador,
    TipoComplemento, NroSequencial)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_RESUMO_HEADER (
  NroEstacao SMALLINT NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvAgrup VARCHAR(100) NOT NULL, CodPessoa INT NOT NULL,
  Abrangencia SMALLINT, QtdTipoFichas SMALLINT, NomeEdicao VARCHAR(70), PesoEdicao DECIMAL(15,4),
  TendenciaFinal VARCHAR(70), RecomendacaoFinal01 VARCHAR(250), RecomendacaoFinal02 VARCHAR(250),
  RecomendacaoFinal03 VARCHAR(250), RecomendacaoFinal04 VARCHAR(250), RecomendacaoFinal05 VARCHAR(250),
  RecomendacaoFinal06 VARCHAR(250), StatusAvaliacao SMALLINT, Observacao VARCHAR(250), Finalizada SMALLINT,
  PRIMARY KEY (NroEstacao, Edicao, ChvAgrup, CodPessoa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_RESUMO_SUBHEADER (
  NroEstacao SMALLINT NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvAgrup VARCHAR(100) NOT NULL, CodPessoa INT NOT NULL,
  TipoFicha SMALLINT NOT NULL, NroEixo SMALLINT, PesoFicha DECIMAL(15,4), NotaFinal DECIMAL(15,4),
  TendenciaFinal VARCHAR(70), RecomendacaoFinal01 VARCHAR(250), RecomendacaoFinal02 VARCHAR(250),
  RecomendacaoFinal03 VARCHAR(250), RecomendacaoFinal04 VARCHAR(250), RecomendacaoFinal05 VARCHAR(250),
  RecomendacaoFinal06 VARCHAR(250), StatusFicha SMALLINT, DataInicioTabulacao DATE, DataFimTabulacao DATE,
  Observacao VARCHAR(250),
  PRIMARY KEY (NroEstacao, Edicao, ChvAgrup, CodPessoa, TipoFicha)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_RESUMO_SUBHEADER_COMPLEM (
  NroEstacao SMALLINT NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvAgrup VARCHAR(100) NOT NULL, CodPessoa INT NOT NULL,
  TipoFicha SMALLINT NOT NULL, TipoComplemento SMALLINT NOT NULL, NroSequencial SMALLINT NOT NULL,
  Conteudo01 VARCHAR(250), Conteudo02 VARCHAR(250), Conteudo03 VARCHAR(250), Conteudo04 VARCHAR(250),
  DataInclusao DATE, PrazoConclusao DATE, DataConclusao DATE, Status SMALLINT,
  PRIMARY KEY (NroEstacao, Edicao, ChvAgrup, CodPessoa, TipoFicha, TipoComplemento, NroSequencial)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_RESUMO_DETALHE (
  NroEstacao SMALLINT NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvAgrup VARCHAR(100) NOT NULL, CodPessoa INT NOT NULL,
  TipoFicha SMALLINT NOT NULL, CodCompetencia VARCHAR(8) NOT NULL, DenominacaoCompetencia VARCHAR(70),
  Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250),
  Descricao04 VARCHAR(250), Descricao05 VARCHAR(250), Descricao06 VARCHAR(250),
  PesoCompetencia DECIMAL(15,4), NotaFinalCompet DECIMAL(15,4), NotaPercentFinalCompet DECIMAL(15,4),
  PRIMARY KEY (NroEstacao, Edicao, ChvAgrup, CodPessoa, TipoFicha, CodCompetencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_RESUMO_DETALHE_ITEM (
  NroEstacao SMALLINT NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvAgrup VARCHAR(100) NOT NULL, CodPessoa INT NOT NULL,
  TipoFicha SMALLINT NOT NULL, CodCompetencia VARCHAR(8) NOT NULL, CodItemCompet VARCHAR(8) NOT NULL,
  DenominacaoItemCompet VARCHAR(70), Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250),
  Descricao04 VARCHAR(250), Descricao05 VARCHAR(250), Descricao06 VARCHAR(250),
  PesoItem DECIMAL(15,4), NotaFinalItem DECIMAL(15,4), NotaPercentFinalItem DECIMAL(15,4),
  PRIMARY KEY (NroEstacao, Edicao, ChvAgrup, CodPessoa, TipoFicha, CodCompetencia, CodItemCompet)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE ADC_RESUMO_DETALHE_ITEM_AVAL (
  NroEstacao SMALLINT NOT NULL, Edicao VARCHAR(10) NOT NULL, ChvAgrup VARCHAR(100) NOT NULL, CodPessoa INT NOT NULL,
  TipoFicha SMALLINT NOT NULL, CodCompetencia VARCHAR(8) NOT NULL, CodItemCompet VARCHAR(8) NOT NULL,
  CodAvaliador INT NOT NULL, TipoAvaliador SMALLINT NOT NULL, Resposta VARCHAR(70), RespostaCons VARCHAR(70),
  NotaAvaliador DECIMAL(15,4), NotaAvaliadorCons DECIMAL(15,4), NotaPercentAvaliador DECIMAL(15,4),
  NotaPercentAvaliadorCons DECIMAL(15,4),
  Evidencia01 VARCHAR(250), Evidencia02 VARCHAR(250), Evidencia03 VARCHAR(250), Evidencia04 VARCHAR(250),
  Comentario01 VARCHAR(250), Comentario02 VARCHAR(250), Comentario03 VARCHAR(250), Comentario04 VARCHAR(250),
  PlanoAcao01 VARCHAR(250), PlanoAcao02 VARCHAR(250), PlanoAcao03 VARCHAR(250), PlanoAcao04 VARCHAR(250),
  PRIMARY KEY (NroEstacao, Edicao, ChvAgrup, CodPessoa, TipoFicha, CodCompetencia, CodItemCompet, CodAvaliador,
    TipoAvaliador)) DEFAULT CHARSET=utf8mb4;

CREATE TABLE AVD_COMPETENCIA (
  CodCompetencia INT NOT NULL, Denominacao VARCHAR(70) NOT NULL DEFAULT '',
  Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250),
  Descricao04 VARCHAR(250), Descricao05 VARCHAR(250), Descricao06 VARCHAR(250), CodTipo SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodCompetencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_COMPETENCIA_ITEM (
  CodCompetencia INT NOT NULL, CodItem INT NOT NULL, Descricao01 VARCHAR(250) NOT NULL DEFAULT '',
  Descricao02 VARCHAR(250), Descricao03 VARCHAR(250), Descricao04 VARCHAR(250), Descricao05 VARCHAR(250),
  Descricao06 VARCHAR(250),
  PRIMARY KEY (CodCompetencia, CodItem),
  FOREIGN KEY (CodCompetencia) REFERENCES AVD_COMPETENCIA (CodCompetencia) ON DELETE CASCADE) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_CONCEITO_AVALIACAO (
  CodConceito INT NOT NULL, Descricao VARCHAR(50),
  PRIMARY KEY (CodConceito)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_TENDENCIA (
  CodTendencia INT NOT NULL, Denominacao VARCHAR(70) NOT NULL DEFAULT '',
  Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250),
  Descricao04 VARCHAR(250), Descricao05 VARCHAR(250), Descricao06 VARCHAR(250),
  Quadrante SMALLINT, NotaMinima DECIMAL(15,4), NotaMaxima DECIMAL(15,4),
  PRIMARY KEY (CodTendencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_RECOMENDACAO (
  CodTendencia INT NOT NULL, Periodo SMALLINT NOT NULL,
  Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250),
  Descricao04 VARCHAR(250), Descricao05 VARCHAR(250), Descricao06 VARCHAR(250),
  PRIMARY KEY (CodTendencia, Periodo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_NIVEL_HIERARQUICO (
  CodNivel INT NOT NULL, Denominacao VARCHAR(70) NOT NULL DEFAULT '', CodGrupo VARCHAR(8),
  PesoMediaTecnica DECIMAL(15,4), PesoMediaAvaliacao DECIMAL(15,4),
  PRIMARY KEY (CodNivel)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALIADOR (
  CodAvaliador INT NOT NULL, NomeAvaliador VARCHAR(70) NOT NULL DEFAULT '', CodPessoa INT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodAvaliador), KEY (CodPessoa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_HEADER (
  Edicao VARCHAR(10) NOT NULL, CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL, Observacao VARCHAR(250),
  PRIMARY KEY (Edicao, CodNivel, Periodo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_COMPETENCIA (
  Edicao VARCHAR(10) NOT NULL, CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL, CodCompetencia INT NOT NULL,
  PRIMARY KEY (Edicao, CodNivel, Periodo, CodCompetencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_COMP_ITEM (
  Edicao VARCHAR(10) NOT NULL, CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL, CodCompetencia INT NOT NULL,
  CodItem INT NOT NULL,
  PRIMARY KEY (Edicao, CodNivel, Periodo, CodCompetencia, CodItem)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_PESSOA_HEADER (
  CodPessoa INT NOT NULL, Edicao VARCHAR(10) NOT NULL, CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL,
  CodAvaliador INT, CodTendencia INT, DataAvaliacao DATE, EditaFicha SMALLINT NOT NULL DEFAULT 1,
  FimAvalAuto SMALLINT NOT NULL DEFAULT 0, FimAvalGestor SMALLINT NOT NULL DEFAULT 0,
  FimAvalFinal SMALLINT NOT NULL DEFAULT 0, NotaMediaTecnica DECIMAL(15,4),
  PRIMARY KEY (CodPessoa, Edicao, CodNivel, Periodo), KEY (Edicao, CodNivel, Periodo),
  KEY (CodAvaliador)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_PESSOA (
  CodPessoa INT NOT NULL, Edicao VARCHAR(10) NOT NULL, CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL,
  CodCompetencia INT NOT NULL, CodItem INT NOT NULL, Nota SMALLINT, NotaAuto SMALLINT, NotaGestor SMALLINT,
  PRIMARY KEY (CodPessoa, Edicao, CodNivel, Periodo, CodCompetencia, CodItem)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_PESSOA_COMPLEMENTO (
  CodPessoa INT NOT NULL, Edicao VARCHAR(10) NOT NULL, CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL,
  CodCompetencia INT NOT NULL, CodItem INT NOT NULL, TipoAvaliacao SMALLINT NOT NULL, TipoComplemento SMALLINT NOT NULL,
  NumeroSequencia SMALLINT NOT NULL, TextoSequencia VARCHAR(250),
  PRIMARY KEY (CodPessoa, Edicao, CodNivel, Periodo, CodCompetencia, CodItem, TipoAvaliacao, TipoComplemento,
    NumeroSequencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_MEDIA_COLABORADOR (
  CodEmpresaLocal VARCHAR(3) NOT NULL, NroEstacaoLocal SMALLINT NOT NULL, Edicao VARCHAR(10) NOT NULL,
  CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL, CodEmpresa VARCHAR(3) NOT NULL, NroFilial SMALLINT NOT NULL,
  CodLotacao VARCHAR(17) NOT NULL, CodPessoa INT NOT NULL, MediaGeral DECIMAL(15,4), CodTendencia INT,
  PRIMARY KEY (CodEmpresaLocal, NroEstacaoLocal, Edicao, CodNivel, Periodo, CodEmpresa, NroFilial, CodLotacao,
    CodPessoa)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_META (
  CodEmpresa VARCHAR(3) NOT NULL, NroFilial SMALLINT NOT NULL, P_EmpLotac VARCHAR(3) NOT NULL,
  CodLotacao VARCHAR(17) NOT NULL, CodMeta INT NOT NULL, Denominacao VARCHAR(70),
  Descricao01 VARCHAR(250), Descricao02 VARCHAR(250), Descricao03 VARCHAR(250), Descricao04 VARCHAR(250),
  Descricao05 VARCHAR(250),
  PRIMARY KEY (CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_GESTAO_PARAMETROS (
  CodEmpresa VARCHAR(3) NOT NULL, Edicao VARCHAR(10) NOT NULL, DataIniInclusao DATE, DataFimInclusao DATE,
  DataIniRevisao DATE, DataFimRevisao DATE, LimiteMetas INT,
  PRIMARY KEY (CodEmpresa, Edicao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_GESTAO_CORPO_COMP (
  Edicao VARCHAR(10) NOT NULL, CodEmpresa VARCHAR(3) NOT NULL, NroFilial SMALLINT NOT NULL,
  P_EmpLotac VARCHAR(3) NOT NULL, CodLotacao VARCHAR(17) NOT NULL, CodCompetencia INT NOT NULL,
  PRIMARY KEY (Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodCompetencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_GESTAO_CORPO_META (
  Edicao VARCHAR(10) NOT NULL, CodEmpresa VARCHAR(3) NOT NULL, NroFilial SMALLINT NOT NULL,
  P_EmpLotac VARCHAR(3) NOT NULL, CodLotacao VARCHAR(17) NOT NULL, CodMeta INT NOT NULL,
  DataInicial DATE, DataFinal DATE, Peso INT, Indicador VARCHAR(250), Comentario VARCHAR(1000),
  PRIMARY KEY (Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_GESTAO_TAB_COMP (
  CodPessoa INT NOT NULL, Edicao VARCHAR(10) NOT NULL, CodEmpresa VARCHAR(3) NOT NULL, NroFilial SMALLINT NOT NULL,
  P_EmpLotac VARCHAR(3) NOT NULL, CodLotacao VARCHAR(17) NOT NULL, CodCompetencia INT NOT NULL, CodAvaliador INT,
  SemComAvaliado VARCHAR(250), AnoComAvaliado VARCHAR(250), SemComAvaliador VARCHAR(250),
  AnoComAvaliador VARCHAR(250), NotaSemestral DECIMAL(15,4), NotaAnual DECIMAL(15,4),
  PRIMARY KEY (CodPessoa, Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodCompetencia),
  KEY (Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodCompetencia)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_GESTAO_TAB_META (
  CodPessoa INT NOT NULL, Edicao VARCHAR(10) NOT NULL, CodEmpresa VARCHAR(3) NOT NULL, NroFilial SMALLINT NOT NULL,
  P_EmpLotac VARCHAR(3) NOT NULL, CodLotacao VARCHAR(17) NOT NULL, CodMeta INT NOT NULL, CodAvaliador INT,
  NotaSemestral DECIMAL(15,4), NotaAnual DECIMAL(15,4),
  PRIMARY KEY (CodPessoa, Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta),
  KEY (Edicao, CodEmpresa, NroFilial, P_EmpLotac, CodLotacao, CodMeta)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_GESTAO_PDI_COM (
  CodPessoa INT NOT NULL, Edicao VARCHAR(10) NOT NULL,
  SemComAvaliado VARCHAR(250), SemComAvaliador VARCHAR(250), SemComComite VARCHAR(250),
  AnoComAvaliado VARCHAR(250), AnoComAvaliador VARCHAR(250), AnoComComite VARCHAR(250),
  PRIMARY KEY (CodPessoa, Edicao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_FICHA_GESTAO_PDI_DET (
  CodPessoa INT NOT NULL, Edicao VARCHAR(10) NOT NULL, CodPDI INT NOT NULL,
  Prioridade VARCHAR(250), Acao VARCHAR(250), Responsavel VARCHAR(250), Prazo VARCHAR(250),
  PRIMARY KEY (CodPessoa, Edicao, CodPDI)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE WEB_AVALDESEMP_PARAMETRO (
  Edicao VARCHAR(10) NOT NULL, CodNivel INT NOT NULL, Periodo SMALLINT NOT NULL, DataInicio DATE, DataFim DATE,
  DataAntecedencia DATE, Status SMALLINT NOT NULL DEFAULT 0, TempoIndeterminado SMALLINT NOT NULL DEFAULT 0, Prazo INT,
  PRIMARY KEY (Edicao, CodNivel, Periodo)) DEFAULT CHARSET=utf8mb4;

CREATE TABLE AVD_QUESTAOAVAL_GRUPO (
  egrCodGrupo VARCHAR(8) NOT NULL, egrDenominacao VARCHAR(70),
  PRIMARY KEY (egrCodGrupo)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALCLIMA_TPQUESTAO (
  etqTipoQuestao INT NOT NULL, etqDenominacao VARCHAR(70), etqTipoResposta SMALLINT NOT NULL DEFAULT 0,
  etqNroColunas SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (etqTipoQuestao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_TPQUESTAOAVAL_TITCOL (
  etcTipoQuestao INT NOT NULL, etcNroOrdem SMALLINT NOT NULL, etcTituloColuna VARCHAR(50),
  PRIMARY KEY (etcTipoQuestao, etcNroOrdem)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALCLIMA_QUESTAO (
  eqsCodQuestao INT NOT NULL, eqsTipoQuestao INT, eqsTexto VARCHAR(250), eqsTexto1 VARCHAR(250),
  eqsCodGrupo VARCHAR(8),
  PRIMARY KEY (eqsCodQuestao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALCLIMA_FICHAHDR (
  efhCodFicha VARCHAR(8) NOT NULL, efhDenominacao VARCHAR(70), efhHabilitado SMALLINT,
  PRIMARY KEY (efhCodFicha)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALCLIMA_FICHADET (
  efdCodFicha VARCHAR(8) NOT NULL, efdCodQuestao INT NOT NULL, efdOrdemQuestao INT,
  PRIMARY KEY (efdCodFicha, efdCodQuestao)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALCLIMA_CONTROLE (
  CodEmpresa VARCHAR(3) NOT NULL, CodPesquisa VARCHAR(10) NOT NULL, CodFicha VARCHAR(8) NOT NULL,
  DenPesquisa VARCHAR(70), Situacao SMALLINT, Habilitado SMALLINT, DataRegistro DATE,
  PRIMARY KEY (CodEmpresa, CodPesquisa, CodFicha)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALCLIMA_INDIV (
  einCodEmpresa VARCHAR(3) NOT NULL, einPesquisa VARCHAR(10) NOT NULL, einCodAvalClima VARCHAR(10) NOT NULL,
  einCodFicha VARCHAR(8) NOT NULL, einNroFicha INT NOT NULL, einCodQuestao INT NOT NULL, einColunaResposta SMALLINT,
  einTextoResposta1 VARCHAR(250), einTextoResposta2 VARCHAR(250), einTextoResposta3 VARCHAR(250),
  einTextoResposta4 VARCHAR(250), einTextoResposta5 VARCHAR(250), einTextoResposta6 VARCHAR(250),
  einNroFilial SMALLINT, einCodLotacao VARCHAR(17), einCodCargo VARCHAR(8), einTipoPessoa VARCHAR(2), einCodPessoa INT,
  PRIMARY KEY (einCodEmpresa, einPesquisa, einCodAvalClima, einCodFicha, einNroFicha, einCodQuestao),
  KEY (einCodFicha)) DEFAULT CHARSET=utf8mb4;
CREATE TABLE AVD_AVALCLIMA_TABIMP (
  etiNroEstacao SMALLINT NOT NULL, etiCodEmpresa VARCHAR(3), etiCodRelatorio VARCHAR(8), etiTipo SMALLINT,
  etiTipoQuebraRelatorio SMALLINT, etiTipoQuebraLotacao SMALLINT, etiNroFilial SMALLINT, etiCodLotacao VARCHAR(17),
  etiPesquisa VARCHAR(10), etiCompetencia INT, etiNroQuestao SMALLINT, etiCodQuestao INT, etiNroOrdem SMALLINT,
  etiNroColunaResp SMALLINT, etiTituloColuna VARCHAR(50), etiFreqResposta INT, etiPercentual DECIMAL(15,4),
  etiTotalRespostas INT, etiTextoResposta1 VARCHAR(250), etiTextoResposta2 VARCHAR(250),
  etiTextoResposta3 VARCHAR(250), etiTextoResposta4 VARCHAR(250), etiTextoResposta5 VARCHAR(250),
  etiTextoResposta6 VARCHAR(250),
  KEY (etiNroEstacao)) DEFAULT CHARSET=utf8mb4;
