-- AvlDsp start rows: one company with its branch and cost centre, the service marks MDIAvalDesemp checks, situation codes.
INSERT INTO EMPRESA (empCodEmpresa, empRazaoSocial) VALUES ('001', 'Empresa 001');
INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpCargo, dcrCodEmpLotac) VALUES ('001', '001', '001');
INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('001', 1, 'Filial 1', 0);
INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('001', '1', 'Lotação 1', 0);
INSERT INTO SIS_CONTROLE_SERVICO (Versao, NroServico) VALUES ('7770', 781), ('7770', 821), ('7770', 842);
INSERT INTO SITUACAO (cadCodDetAssunto, cadDenominacao) VALUES
  ('1', 'Ativo'), ('2', 'Ativo'), ('3', 'Desligado'), ('4', 'Serv.Militar'), ('5', 'Aux.Doença'),
  ('6', 'Acid.Trabalho'), ('7', 'Aux.Maternidade'), ('8', 'Lic.s/Remun.'), ('9', 'Lic.c/Remun.'),
  ('10', 'Atest.Médico Doença'), ('11', 'Atest.Méd. Ac.Trab.');
