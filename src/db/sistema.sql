-- Tables of the maker's libraries that the stand-ins in stubs/ keep on the database (users, rights,
-- audit, module options, installation, customisations, approval flows), then their start rows.
CREATE TABLE SEG_NIVEL (
  Nivel SMALLINT NOT NULL,
  NomeNivel VARCHAR(40) NOT NULL DEFAULT '',
  PrivilegioNivel VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (Nivel)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE SEG_USUARIO (
  CodUsuario VARCHAR(40) NOT NULL,
  Senha VARCHAR(40) NOT NULL DEFAULT '',
  Nivel SMALLINT NOT NULL DEFAULT 0,
  HoraIniAcesso TIME,
  HoraFimAcesso TIME,
  PRIMARY KEY (CodUsuario)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE SEG_USUARIO_EMPRESA (
  CodUsuario VARCHAR(40) NOT NULL,
  CodEmpresa VARCHAR(3) NOT NULL,
  TipoRestricao SMALLINT NOT NULL DEFAULT 0,
  PRIMARY KEY (CodUsuario, CodEmpresa)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE SEG_RECURSO_USUARIO (
  NroModulo SMALLINT NOT NULL,
  CodUsuario VARCHAR(40) NOT NULL,
  ItemID VARCHAR(20) NOT NULL,
  Privilegio VARCHAR(10) NOT NULL DEFAULT '',
  PRIMARY KEY (NroModulo, CodUsuario, ItemID)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE AUD_REGISTRO (
  DataHora DATETIME NOT NULL,
  CodUsuario VARCHAR(40) NOT NULL DEFAULT '',
  CodEmpresa VARCHAR(3) NOT NULL DEFAULT '',
  NroModulo SMALLINT NOT NULL DEFAULT 0,
  Texto VARCHAR(250) NOT NULL DEFAULT '',
  KEY (DataHora)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE SIS_OPCAO_MODULO (
  NroModulo SMALLINT NOT NULL,
  NroOpcao SMALLINT NOT NULL,
  Conteudo VARCHAR(250) NOT NULL DEFAULT '',
  PRIMARY KEY (NroModulo, NroOpcao)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE SIS_CUSTOMIZACAO (
  NroModulo SMALLINT NOT NULL,
  Titulo VARCHAR(60) NOT NULL,
  Programa VARCHAR(250) NOT NULL DEFAULT '',
  PRIMARY KEY (NroModulo, Titulo)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE FLUXO_APROVACAO_ROTINA (
  TipoRotina SMALLINT NOT NULL,
  PRIMARY KEY (TipoRotina)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- The administrator (level 0: no restriction) and the company it starts with.
INSERT INTO SEG_NIVEL (Nivel, NomeNivel, PrivilegioNivel) VALUES (0, 'Administrador', '1111');
INSERT INTO SEG_USUARIO (CodUsuario, Senha, Nivel) VALUES ('ADMIN', 'admin', 0);
