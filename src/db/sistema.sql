-- Tables of the maker's libraries that the stand-ins in stubs/ keep on the database (users, rights).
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
