-- GarnoLix database: shared schemas, company template, seed rows and the program's account.
-- Loaded by db/setup.sh (idempotent: IF NOT EXISTS / INSERT IGNORE). Server: lower_case_table_names=1.

CREATE DATABASE IF NOT EXISTS sp_admin CHARACTER SET utf8mb4 COLLATE utf8mb4_unicode_ci;
CREATE DATABASE IF NOT EXISTS dratavio_admin CHARACTER SET utf8mb4 COLLATE utf8mb4_unicode_ci;
CREATE DATABASE IF NOT EXISTS dratavio_default_tables_sppr CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

USE sp_admin;

CREATE TABLE IF NOT EXISTS sp_tenants (
  tenant_key VARCHAR(64) NOT NULL PRIMARY KEY,
  max_users INT NOT NULL DEFAULT 0,
  max_companies INT NOT NULL DEFAULT 0,
  active TINYINT NOT NULL DEFAULT 1
);

CREATE TABLE IF NOT EXISTS sp_users (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tenant_key VARCHAR(64) NOT NULL,
  username VARCHAR(100) NOT NULL,
  full_name VARCHAR(150) DEFAULT '',
  password_hash VARCHAR(255) DEFAULT '',
  role VARCHAR(20) NOT NULL DEFAULT 'user',
  active TINYINT NOT NULL DEFAULT 1,
  last_company_id INT NULL,
  perm_companias TINYINT NOT NULL DEFAULT 0,
  perm_backup_restore TINYINT NOT NULL DEFAULT 0,
  perm_w2 TINYINT NOT NULL DEFAULT 0,
  email VARCHAR(255) NULL,
  UNIQUE KEY ux_users_tenant_username (tenant_key, username)
);

CREATE TABLE IF NOT EXISTS sp_companies (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tenant_key VARCHAR(64) NOT NULL,
  db_name VARCHAR(64) NOT NULL,
  display_name VARCHAR(150) NOT NULL,
  active TINYINT NOT NULL DEFAULT 1
);

CREATE TABLE IF NOT EXISTS sp_user_companies (
  tenant_key VARCHAR(64) NOT NULL,
  user_id INT NOT NULL,
  company_id INT NOT NULL,
  active TINYINT NOT NULL DEFAULT 1,
  perm_trimestrales TINYINT NOT NULL DEFAULT 0,
  UNIQUE KEY ux_user_companies (tenant_key, user_id, company_id)
);

CREATE TABLE IF NOT EXISTS sp_last_company (
  tenant_key VARCHAR(64) NOT NULL,
  username VARCHAR(100) NOT NULL,
  db_name VARCHAR(64) NOT NULL,
  UNIQUE KEY ux_last_company (tenant_key, username)
);

CREATE TABLE IF NOT EXISTS sp_login_tokens (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tenant_key VARCHAR(64) NOT NULL,
  username VARCHAR(100) NOT NULL,
  token VARCHAR(128) NOT NULL DEFAULT '',
  created_at DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  revoked_at DATETIME NULL
);

CREATE TABLE IF NOT EXISTS sp_licenses (
  tenant_key VARCHAR(64) NOT NULL,
  email VARCHAR(255) NULL
);

CREATE TABLE IF NOT EXISTS sp_remigration_locks (
  db_name VARCHAR(64) NOT NULL PRIMARY KEY
);

CREATE TABLE IF NOT EXISTS sp_support_diagnostics (
  diagnostic_db VARCHAR(64) NOT NULL,
  source_db VARCHAR(64) NOT NULL,
  support_user VARCHAR(100) NOT NULL
);

CREATE TABLE IF NOT EXISTS dratavio_users (
  tenant_key VARCHAR(64) NOT NULL,
  username VARCHAR(100) NOT NULL,
  role VARCHAR(20) NULL,
  active INT NOT NULL DEFAULT 1,
  owner_admin VARCHAR(100) NULL,
  is_demo INT NULL DEFAULT 0,
  is_logged TINYINT NOT NULL DEFAULT 0,
  last_seen DATETIME NULL,
  PRIMARY KEY (tenant_key, username)
);

CREATE TABLE IF NOT EXISTS dratavio_admin.dratavio_users (
  username VARCHAR(100) NOT NULL PRIMARY KEY,
  full_name VARCHAR(150) DEFAULT '',
  PreviaComp VARCHAR(64) NULL
);

-- Company template: CrearEditarComp copies each table with CREATE TABLE ... LIKE (structure only).
USE dratavio_default_tables_sppr;

CREATE TABLE IF NOT EXISTS sysdat (
  `sCiudf` VARCHAR(100) DEFAULT '',
  `sCiudp` VARCHAR(100) DEFAULT '',
  `sCsna` VARCHAR(255) DEFAULT '',
  `sCtaBanco` VARCHAR(100) DEFAULT '',
  `sDir1f` VARCHAR(100) DEFAULT '',
  `sDir1p` VARCHAR(100) DEFAULT '',
  `sDir2f` VARCHAR(100) DEFAULT '',
  `sDir2p` VARCHAR(100) DEFAULT '',
  `sEmail` VARCHAR(100) DEFAULT '',
  `sExtVox` INT DEFAULT 0,
  `sNPat` VARCHAR(100) DEFAULT '',
  `sNomPat` VARCHAR(100) DEFAULT '',
  `sPaisf` VARCHAR(100) DEFAULT '',
  `sPaisp` VARCHAR(100) DEFAULT '',
  `sPerCont` VARCHAR(100) DEFAULT '',
  `sPerPos` VARCHAR(100) DEFAULT '',
  `sPrgVersion` VARCHAR(100) DEFAULT '',
  `sTelFax` VARCHAR(100) DEFAULT '',
  `sTelVoz` VARCHAR(100) DEFAULT '',
  `sTipoEnt` INT DEFAULT 0,
  `sZipf` VARCHAR(100) DEFAULT '',
  `sZipp` VARCHAR(100) DEFAULT '',
  `BcoNombre1` VARCHAR(100) DEFAULT '',
  `NumRuta1` VARCHAR(100) DEFAULT '',
  `IDCliente` VARCHAR(100) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS contratados (
  `codigo` VARCHAR(40) NOT NULL,
  `cActivo` TINYINT DEFAULT 0,
  `cApeMat` VARCHAR(100) DEFAULT '',
  `cApePat` VARCHAR(100) DEFAULT '',
  `cBorrar` TINYINT DEFAULT 0,
  `cCategoria` VARCHAR(100) DEFAULT '',
  `cCiud` VARCHAR(100) DEFAULT '',
  `cComDFi1` VARCHAR(100) DEFAULT '',
  `cComDFi2` VARCHAR(100) DEFAULT '',
  `cComDFi3` VARCHAR(100) DEFAULT '',
  `cComDFi4` VARCHAR(100) DEFAULT '',
  `cContSort` VARCHAR(100) DEFAULT '',
  `cDedFija1` VARCHAR(100) DEFAULT '',
  `cDedFija2` VARCHAR(100) DEFAULT '',
  `cDedFija3` VARCHAR(100) DEFAULT '',
  `cDedFija4` VARCHAR(100) DEFAULT '',
  `cDepartamento` VARCHAR(100) DEFAULT '',
  `cDir1` VARCHAR(100) DEFAULT '',
  `cDir2` VARCHAR(100) DEFAULT '',
  `cEmail` VARCHAR(100) DEFAULT '',
  `cExenCod` VARCHAR(100) DEFAULT '',
  `cFechaIng` VARCHAR(100) DEFAULT '',
  `cInicial` VARCHAR(100) DEFAULT '',
  `cLicencia` VARCHAR(100) DEFAULT '',
  `cMedL14` VARCHAR(100) DEFAULT '',
  `cNombre` VARCHAR(100) DEFAULT '',
  `cPDCKOAhorro` VARCHAR(100) DEFAULT '',
  `cPDDigCuentaE` VARCHAR(100) DEFAULT '',
  `cPDNumCuentaE` VARCHAR(100) DEFAULT '',
  `cPDOkPreNote` VARCHAR(100) DEFAULT '',
  `cPDRutaCuentaE` VARCHAR(100) DEFAULT '',
  `cPagoId1` SMALLINT DEFAULT 0,
  `cPagoId10` SMALLINT DEFAULT 0,
  `cPagoId11` SMALLINT DEFAULT 0,
  `cPagoId2` SMALLINT DEFAULT 0,
  `cPagoId3` SMALLINT DEFAULT 0,
  `cPagoId4` SMALLINT DEFAULT 0,
  `cPagoId5` SMALLINT DEFAULT 0,
  `cPagoId6` SMALLINT DEFAULT 0,
  `cPagoId7` SMALLINT DEFAULT 0,
  `cPagoId8` SMALLINT DEFAULT 0,
  `cPagoId9` SMALLINT DEFAULT 0,
  `cPais` VARCHAR(100) DEFAULT '',
  `cPorcRet` VARCHAR(100) DEFAULT '',
  `cProyecto` VARCHAR(100) DEFAULT '',
  `cPuesto` VARCHAR(100) DEFAULT '',
  `cRelevo` VARCHAR(11) DEFAULT '',
  `cSegSoc` VARCHAR(100) DEFAULT '',
  `cSerSal` VARCHAR(100) DEFAULT '',
  `cSueldo` VARCHAR(100) DEFAULT '',
  `cTelEmer` VARCHAR(100) DEFAULT '',
  `cTelFax` VARCHAR(100) DEFAULT '',
  `cTelVoz` VARCHAR(100) DEFAULT '',
  `cTiempoSer` VARCHAR(100) DEFAULT '',
  `cTipo1` VARCHAR(100) DEFAULT '',
  `cTipo2` VARCHAR(100) DEFAULT '',
  `cTipo3` VARCHAR(100) DEFAULT '',
  `cTipoEnt` VARCHAR(100) DEFAULT '',
  `cZip` VARCHAR(100) DEFAULT '',
  `last_modified` TIMESTAMP NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `locked_by` VARCHAR(100) NULL,
  `locked_at` DATETIME NULL,
  UNIQUE KEY `ux_contratados_codigo` (`codigo`)
);

CREATE TABLE IF NOT EXISTS pagos (
  `pID` INT NOT NULL AUTO_INCREMENT,
  `codigo` VARCHAR(40) DEFAULT '',
  `pAguaAlcant` DECIMAL(15,2) DEFAULT 0,
  `pAnuncios` DECIMAL(15,2) DEFAULT 0,
  `pApeMat` VARCHAR(100) DEFAULT '',
  `pApePat` VARCHAR(100) DEFAULT '',
  `pAportL48` DECIMAL(15,2) DEFAULT 0,
  `pCanPorApl` DECIMAL(15,2) DEFAULT 0,
  `pCategoria` VARCHAR(100) DEFAULT '',
  `pComAdic` VARCHAR(100) DEFAULT '',
  `pComPAdi1` VARCHAR(100) DEFAULT '',
  `pComPAdi2` VARCHAR(100) DEFAULT '',
  `pComPAdi3` VARCHAR(100) DEFAULT '',
  `pComPAdi4` VARCHAR(100) DEFAULT '',
  `pComision` DECIMAL(15,2) DEFAULT 0,
  `pComisionR` DECIMAL(15,2) DEFAULT 0,
  `pConDeuda` DECIMAL(15,2) DEFAULT 0,
  `pContrIndep` DECIMAL(15,2) DEFAULT 0,
  `pContrIndepR` DECIMAL(15,2) DEFAULT 0,
  `pCtaPAdic1` VARCHAR(100) DEFAULT '',
  `pCtaPAdic2` VARCHAR(100) DEFAULT '',
  `pCtaPAdic3` VARCHAR(100) DEFAULT '',
  `pCtaPAdic4` VARCHAR(100) DEFAULT '',
  `pCuotasCole` DECIMAL(15,2) DEFAULT 0,
  `pDFiCom1` VARCHAR(100) DEFAULT '',
  `pDFiCom2` VARCHAR(100) DEFAULT '',
  `pDFiCom3` VARCHAR(100) DEFAULT '',
  `pDFiCom4` VARCHAR(100) DEFAULT '',
  `pDedFij1` DECIMAL(15,2) DEFAULT 0,
  `pDedFij2` DECIMAL(15,2) DEFAULT 0,
  `pDedFij3` DECIMAL(15,2) DEFAULT 0,
  `pDedFij4` DECIMAL(15,2) DEFAULT 0,
  `pDepartamento` VARCHAR(100) DEFAULT '',
  `pDir1` VARCHAR(100) DEFAULT '',
  `pDir2` VARCHAR(100) DEFAULT '',
  `pDistPlnPen` DECIMAL(15,2) DEFAULT 0,
  `pDistPlnPenR` DECIMAL(15,2) DEFAULT 0,
  `pDistSocie` DECIMAL(15,2) DEFAULT 0,
  `pDistSocieR` DECIMAL(15,2) DEFAULT 0,
  `pDiv102325` DECIMAL(15,2) DEFAULT 0,
  `pDiv102325R` DECIMAL(15,2) DEFAULT 0,
  `pDiv106208` DECIMAL(15,2) DEFAULT 0,
  `pDiv106208R` DECIMAL(15,2) DEFAULT 0,
  `pDiv106211` DECIMAL(15,2) DEFAULT 0,
  `pDiv106211R` DECIMAL(15,2) DEFAULT 0,
  `pDiv106218` DECIMAL(15,2) DEFAULT 0,
  `pDiv1112` DECIMAL(15,2) DEFAULT 0,
  `pDivFoLey8` DECIMAL(15,2) DEFAULT 0,
  `pDivFoLey8R` DECIMAL(15,2) DEFAULT 0,
  `pDivLey1417` DECIMAL(15,2) DEFAULT 0,
  `pDivLey1417R` DECIMAL(15,2) DEFAULT 0,
  `pDivPrefe6B` DECIMAL(15,2) DEFAULT 0,
  `pDivPrefe6BR` DECIMAL(15,2) DEFAULT 0,
  `pDivPrefe6Bp` DECIMAL(9,4) DEFAULT 0,
  `pDivPrefe6C` DECIMAL(15,2) DEFAULT 0,
  `pDivPrefe6CR` DECIMAL(15,2) DEFAULT 0,
  `pDivPrefe6Cp` DECIMAL(9,4) DEFAULT 0,
  `pDiviSuj15p` DECIMAL(15,2) DEFAULT 0,
  `pDiviSuj15pR` DECIMAL(15,2) DEFAULT 0,
  `pDividendos` DECIMAL(15,2) DEFAULT 0,
  `pDividendosR` DECIMAL(15,2) DEFAULT 0,
  `pEducProfOf` DECIMAL(15,2) DEFAULT 0,
  `pEnergiaEle` DECIMAL(15,2) DEFAULT 0,
  `pEspectaculos` DECIMAL(15,2) DEFAULT 0,
  `pEspectaculosR` DECIMAL(15,2) DEFAULT 0,
  `pEstado` VARCHAR(100) DEFAULT '',
  `pExenCode` VARCHAR(100) DEFAULT '',
  `pFecImp` VARCHAR(100) DEFAULT '',
  `pFechaPag` VARCHAR(10) DEFAULT '',
  `pFechaSer` VARCHAR(10) DEFAULT '',
  `pGasRem1` DECIMAL(15,2) DEFAULT 0,
  `pGasRem2` DECIMAL(15,2) DEFAULT 0,
  `pHerramient` DECIMAL(15,2) DEFAULT 0,
  `pHrsDoblA` DECIMAL(15,2) DEFAULT 0,
  `pHrsDoblB` DECIMAL(15,2) DEFAULT 0,
  `pHrsSencA` DECIMAL(15,2) DEFAULT 0,
  `pHrsSencB` DECIMAL(15,2) DEFAULT 0,
  `pHrsSencC` DECIMAL(15,2) DEFAULT 0,
  `pHrsTMeA` DECIMAL(15,2) DEFAULT 0,
  `pHrsTMeB` DECIMAL(15,2) DEFAULT 0,
  `pInicial` VARCHAR(100) DEFAULT '',
  `pInt102304` DECIMAL(15,2) DEFAULT 0,
  `pInt102304R` DECIMAL(15,2) DEFAULT 0,
  `pInt102305` DECIMAL(15,2) DEFAULT 0,
  `pInt102305R` DECIMAL(15,2) DEFAULT 0,
  `pLb01` VARCHAR(100) DEFAULT '',
  `pLb02` VARCHAR(100) DEFAULT '',
  `pLb03` VARCHAR(100) DEFAULT '',
  `pLb04` VARCHAR(100) DEFAULT '',
  `pLb05` VARCHAR(100) DEFAULT '',
  `pLb06` VARCHAR(100) DEFAULT '',
  `pLb07` VARCHAR(100) DEFAULT '',
  `pLb08` VARCHAR(100) DEFAULT '',
  `pLb09` VARCHAR(100) DEFAULT '',
  `pLb10` VARCHAR(100) DEFAULT '',
  `pLb11` VARCHAR(100) DEFAULT '',
  `pLb12` VARCHAR(100) DEFAULT '',
  `pLb13` VARCHAR(100) DEFAULT '',
  `pLb14` VARCHAR(100) DEFAULT '',
  `pLb15` VARCHAR(100) DEFAULT '',
  `pLb16` VARCHAR(100) DEFAULT '',
  `pLb17` VARCHAR(100) DEFAULT '',
  `pLb18` VARCHAR(100) DEFAULT '',
  `pLb19` VARCHAR(100) DEFAULT '',
  `pMantAsocCo` DECIMAL(15,2) DEFAULT 0,
  `pNoSujaReta` DECIMAL(15,2) DEFAULT 0,
  `pNoSujaRetb` DECIMAL(15,2) DEFAULT 0,
  `pNombre` VARCHAR(100) DEFAULT '',
  `pNumeroCk` VARCHAR(100) DEFAULT '',
  `pOtrosInter` DECIMAL(15,2) DEFAULT 0,
  `pOtrosPagos` DECIMAL(15,2) DEFAULT 0,
  `pOtrosPagosR` DECIMAL(15,2) DEFAULT 0,
  `pPagAdic1` DECIMAL(15,2) DEFAULT 0,
  `pPagAdic2` DECIMAL(15,2) DEFAULT 0,
  `pPagAdic3` DECIMAL(15,2) DEFAULT 0,
  `pPagAdic4` DECIMAL(15,2) DEFAULT 0,
  `pPagIndem` DECIMAL(15,2) DEFAULT 0,
  `pPagIndemR` DECIMAL(15,2) DEFAULT 0,
  `pPagNSujRet` DECIMAL(15,2) DEFAULT 0,
  `pPagSujRet` DECIMAL(15,2) DEFAULT 0,
  `pPagTotal` DECIMAL(15,2) DEFAULT 0,
  `pPorcRet` DECIMAL(9,4) DEFAULT 0,
  `pPrimaSeg` DECIMAL(15,2) DEFAULT 0,
  `pProyecto` VARCHAR(100) DEFAULT '',
  `pPueblo` VARCHAR(100) DEFAULT '',
  `pReditoBruto` DECIMAL(15,2) DEFAULT 0,
  `pReditoBrutoR` DECIMAL(15,2) DEFAULT 0,
  `pRegalia135p` DECIMAL(9,4) DEFAULT 0,
  `pRegalias` DECIMAL(15,2) DEFAULT 0,
  `pRegalias135` DECIMAL(15,2) DEFAULT 0,
  `pRegalias135R` DECIMAL(15,2) DEFAULT 0,
  `pRegaliasR` DECIMAL(15,2) DEFAULT 0,
  `pRemEqDep` DECIMAL(15,2) DEFAULT 0,
  `pRemEqDepR` DECIMAL(15,2) DEFAULT 0,
  `pRenta` DECIMAL(15,2) DEFAULT 0,
  `pRentaR` DECIMAL(15,2) DEFAULT 0,
  `pResProvS` DECIMAL(15,2) DEFAULT 0,
  `pSPresCorp` DECIMAL(15,2) DEFAULT 0,
  `pSPresCorpR` DECIMAL(15,2) DEFAULT 0,
  `pSalarJorn` DECIMAL(15,2) DEFAULT 0,
  `pSalarJornR` DECIMAL(15,2) DEFAULT 0,
  `pServPres` DECIMAL(15,2) DEFAULT 0,
  `pServPresR` DECIMAL(15,2) DEFAULT 0,
  `pTServPres` DECIMAL(15,2) DEFAULT 0,
  `pTelecomu` DECIMAL(15,2) DEFAULT 0,
  `pTipoHra1` DECIMAL(15,2) DEFAULT 0,
  `pTipoHra2` DECIMAL(15,2) DEFAULT 0,
  `pTipoHra3` DECIMAL(15,2) DEFAULT 0,
  `pTipoHra4` DECIMAL(15,2) DEFAULT 0,
  `pTipoHra5` DECIMAL(15,2) DEFAULT 0,
  `pTipoHra6` DECIMAL(15,2) DEFAULT 0,
  `pTipoPorc` VARCHAR(100) DEFAULT '',
  `pTotDobA` DECIMAL(15,2) DEFAULT 0,
  `pTotDobB` DECIMAL(15,2) DEFAULT 0,
  `pTotPHora` DECIMAL(15,2) DEFAULT 0,
  `pTotSenA` DECIMAL(15,2) DEFAULT 0,
  `pTotSenB` DECIMAL(15,2) DEFAULT 0,
  `pTotTMeA` DECIMAL(15,2) DEFAULT 0,
  `pTotTMeB` DECIMAL(15,2) DEFAULT 0,
  `pVentaPropi` DECIMAL(15,2) DEFAULT 0,
  `pVentaPropiR` DECIMAL(15,2) DEFAULT 0,
  `pZip` VARCHAR(100) DEFAULT '',
  `last_modified` TIMESTAMP NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  PRIMARY KEY (`pID`)
);

CREATE TABLE IF NOT EXISTS totales (
  `tAnoMes` CHAR(6) NOT NULL,
  `tTipo` VARCHAR(100) DEFAULT '',
  `tAguaAlcant` DECIMAL(15,2) DEFAULT 0,
  `tAnuncios` DECIMAL(15,2) DEFAULT 0,
  `tAportL48` DECIMAL(15,2) DEFAULT 0,
  `tCanPorApl` DECIMAL(15,2) DEFAULT 0,
  `tComision` DECIMAL(15,2) DEFAULT 0,
  `tComisionR` DECIMAL(15,2) DEFAULT 0,
  `tConDeuda` DECIMAL(15,2) DEFAULT 0,
  `tContrIndep` DECIMAL(15,2) DEFAULT 0,
  `tContrIndepR` DECIMAL(15,2) DEFAULT 0,
  `tCuotasCole` DECIMAL(15,2) DEFAULT 0,
  `tDPlanPen` DECIMAL(15,2) DEFAULT 0,
  `tDPlanPenR` DECIMAL(15,2) DEFAULT 0,
  `tDistrSoc` DECIMAL(15,2) DEFAULT 0,
  `tDistrSocR` DECIMAL(15,2) DEFAULT 0,
  `tDiv102325` DECIMAL(15,2) DEFAULT 0,
  `tDiv102325R` DECIMAL(15,2) DEFAULT 0,
  `tDiv106208` DECIMAL(15,2) DEFAULT 0,
  `tDiv106208R` DECIMAL(15,2) DEFAULT 0,
  `tDiv106211` DECIMAL(15,2) DEFAULT 0,
  `tDiv106211R` DECIMAL(15,2) DEFAULT 0,
  `tDiv1112` DECIMAL(15,2) DEFAULT 0,
  `tDivFoLey8` DECIMAL(15,2) DEFAULT 0,
  `tDivFoLey8R` DECIMAL(15,2) DEFAULT 0,
  `tDivLey1417` DECIMAL(15,2) DEFAULT 0,
  `tDivLey1417R` DECIMAL(15,2) DEFAULT 0,
  `tDivPrefe6B` DECIMAL(15,2) DEFAULT 0,
  `tDivPrefe6BR` DECIMAL(15,2) DEFAULT 0,
  `tDivPrefe6C` DECIMAL(15,2) DEFAULT 0,
  `tDivPrefe6CR` DECIMAL(15,2) DEFAULT 0,
  `tDiviSuj15p` DECIMAL(15,2) DEFAULT 0,
  `tDiviSuj15pR` DECIMAL(15,2) DEFAULT 0,
  `tDividendos` DECIMAL(15,2) DEFAULT 0,
  `tDividendosR` DECIMAL(15,2) DEFAULT 0,
  `tEducProfOf` DECIMAL(15,2) DEFAULT 0,
  `tEnergiaEle` DECIMAL(15,2) DEFAULT 0,
  `tEspectaculos` DECIMAL(15,2) DEFAULT 0,
  `tEspectaculosR` DECIMAL(15,2) DEFAULT 0,
  `tGasRem1` DECIMAL(15,2) DEFAULT 0,
  `tGasRem2` DECIMAL(15,2) DEFAULT 0,
  `tHerramient` DECIMAL(15,2) DEFAULT 0,
  `tInt102304` DECIMAL(15,2) DEFAULT 0,
  `tInt102304R` DECIMAL(15,2) DEFAULT 0,
  `tInt102305` DECIMAL(15,2) DEFAULT 0,
  `tInt102305R` DECIMAL(15,2) DEFAULT 0,
  `tMantAsocCo` DECIMAL(15,2) DEFAULT 0,
  `tNoSujaReta` DECIMAL(15,2) DEFAULT 0,
  `tNoSujaRetb` DECIMAL(15,2) DEFAULT 0,
  `tOtrosInter` DECIMAL(15,2) DEFAULT 0,
  `tOtrosPagos` DECIMAL(15,2) DEFAULT 0,
  `tOtrosPagosR` DECIMAL(15,2) DEFAULT 0,
  `tPagNSujRet` DECIMAL(15,2) DEFAULT 0,
  `tPagSujRet` DECIMAL(15,2) DEFAULT 0,
  `tPagosIndem` DECIMAL(15,2) DEFAULT 0,
  `tPagosIndemR` DECIMAL(15,2) DEFAULT 0,
  `tPrimaSeg` DECIMAL(15,2) DEFAULT 0,
  `tRedBruto` DECIMAL(15,2) DEFAULT 0,
  `tRedBrutoR` DECIMAL(15,2) DEFAULT 0,
  `tRegalias` DECIMAL(15,2) DEFAULT 0,
  `tRegalias135` DECIMAL(15,2) DEFAULT 0,
  `tRegalias135R` DECIMAL(15,2) DEFAULT 0,
  `tRegaliasR` DECIMAL(15,2) DEFAULT 0,
  `tRemEqDep` DECIMAL(15,2) DEFAULT 0,
  `tRemEqDepR` DECIMAL(15,2) DEFAULT 0,
  `tRenta` DECIMAL(15,2) DEFAULT 0,
  `tRentaR` DECIMAL(15,2) DEFAULT 0,
  `tResProvS` DECIMAL(15,2) DEFAULT 0,
  `tSPreCorp` DECIMAL(15,2) DEFAULT 0,
  `tSPreCorpR` DECIMAL(15,2) DEFAULT 0,
  `tSalarJorn` DECIMAL(15,2) DEFAULT 0,
  `tSalarJornR` DECIMAL(15,2) DEFAULT 0,
  `tServPres` DECIMAL(15,2) DEFAULT 0,
  `tServPresR` DECIMAL(15,2) DEFAULT 0,
  `tTelecomu` DECIMAL(15,2) DEFAULT 0,
  `tTotDFija1` DECIMAL(15,2) DEFAULT 0,
  `tTotDFija2` DECIMAL(15,2) DEFAULT 0,
  `tTotDFija3` DECIMAL(15,2) DEFAULT 0,
  `tTotDFija4` DECIMAL(15,2) DEFAULT 0,
  `tTotPagAd1` DECIMAL(15,2) DEFAULT 0,
  `tTotPagAd2` DECIMAL(15,2) DEFAULT 0,
  `tTotPagAd3` DECIMAL(15,2) DEFAULT 0,
  `tTotPagAd4` DECIMAL(15,2) DEFAULT 0,
  `tVentProp` DECIMAL(15,2) DEFAULT 0,
  `tVentPropR` DECIMAL(15,2) DEFAULT 0,
  KEY ix_totales_anomes_tipo (`tAnoMes`, `tTipo`)
);

CREATE TABLE IF NOT EXISTS conotrosdetalles (
  `codigo` VARCHAR(40) DEFAULT '',
  `dAno` VARCHAR(4) DEFAULT '',
  `dTipo` VARCHAR(20) DEFAULT '',
  `dNumeroSerie` VARCHAR(20) DEFAULT '',
  `dNumConfRadElec` VARCHAR(50) DEFAULT '',
  `dNumSerieViejo` VARCHAR(20) DEFAULT '',
  `dRazonCambio` VARCHAR(100) DEFAULT '',
  `dFechaEnmendada` VARCHAR(10) DEFAULT ''
);

CREATE TABLE IF NOT EXISTS inthipotecarios (
  `hID` INT NOT NULL,
  `codigo` VARCHAR(40),
  `hAno` NUMERIC(9),
  `hIntPagDeu` DECIMAL(12,2),
  `hHonOrigPre` DECIMAL(12,2),
  `hDescPres` DECIMAL(12,2),
  `hRemInt` DECIMAL(12,2),
  `hConProp` DECIMAL(12,2),
  `hBalPrin` DECIMAL(12,2),
  `hNumCtaPres` VARCHAR(16),
  `hTermPres` NUMERIC(9),
  `hPagFin1` VARCHAR(1),
  `hPagFin2` VARCHAR(1),
  `hOrigDupEnm` VARCHAR(1),
  `hFechaEnm` VARCHAR(10),
  `hSegSocCo` VARCHAR(9),
  `hNombreCo` VARCHAR(30),
  `hNumControl` CHAR(9),
  `hNumControlOrig` CHAR(9),
  `hRazonCambio` VARCHAR(36)
);

CREATE TABLE IF NOT EXISTS otrainfo (
  `oNombreComp` VARCHAR(50),
  `oFechaTrasla` VARCHAR(10)
);

CREATE TABLE IF NOT EXISTS ckconf (
  `ckTPos` INT,
  `ckLPos` INT,
  `ckNomCampo` VARCHAR(50),
  `ckDondeVa` INT DEFAULT 1
);

CREATE TABLE IF NOT EXISTS comprobanteconf (
  `comTPos` INT,
  `comLPos` INT,
  `comNomCampo` VARCHAR(50)
);

-- Seed rows: tenant 'Sydania' (fixed in Sub_Main) and its admin (password admin123, BCrypt hash
-- as FilesDef.HashPassword makes it). No company: "Crear Compañía" makes one from the template.
INSERT IGNORE INTO sp_admin.sp_tenants (tenant_key, max_users, max_companies, active)
VALUES ('Sydania', 5, 10, 1);

INSERT IGNORE INTO sp_admin.sp_users
  (tenant_key, username, full_name, password_hash, role, active, perm_companias, perm_backup_restore, perm_w2)
VALUES ('Sydania', 'admin', 'Administrador', '$2a$11$z32ixj7pnl16KDSLwqsR4Ozsqbu2d/pOUHbWWzUo1lorosEofWglu', 'admin', 1, 1, 1, 1);

INSERT IGNORE INTO sp_admin.dratavio_users (tenant_key, username, role, active, owner_admin, is_demo, is_logged)
VALUES ('Sydania', 'admin', 'admin', 1, NULL, 0, 0);

INSERT IGNORE INTO dratavio_admin.dratavio_users (username, full_name, PreviaComp)
VALUES ('admin', 'Administrador', NULL);

-- The account Database.vb names, with the rights the program uses (create/drop databases, alter tables).
CREATE USER IF NOT EXISTS 'YOUR_DB_USER'@'localhost' IDENTIFIED BY 'YOUR_DB_PASSWORD';
CREATE USER IF NOT EXISTS 'YOUR_DB_USER'@'127.0.0.1' IDENTIFIED BY 'YOUR_DB_PASSWORD';
CREATE USER IF NOT EXISTS 'YOUR_DB_USER'@'%' IDENTIFIED BY 'YOUR_DB_PASSWORD';
GRANT ALL ON *.* TO 'YOUR_DB_USER'@'localhost' WITH GRANT OPTION;
GRANT ALL ON *.* TO 'YOUR_DB_USER'@'127.0.0.1' WITH GRANT OPTION;
GRANT ALL ON *.* TO 'YOUR_DB_USER'@'%' WITH GRANT OPTION;
