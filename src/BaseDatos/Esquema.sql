-- Esquema de las bases de datos de Asesoría Telefónica (T-SQL, lotes separados por GO).
-- Las posiciones de las columnas son fijas: el programa lee con SELECT * y GetXxx(posición)
-- y graba con INSERT ... VALUES. Variables: $(Licencia) y $(Ano) de BDOpe, BDCxc y BDCnt.
-- Sin registros: los crea la instalación (y las pruebas, los suyos).

DROP DATABASE IF EXISTS BDSeg
GO
CREATE DATABASE BDSeg
GO
USE BDSeg
GO
CREATE TABLE SegAnos (
    SegAnos_Clave nvarchar(4) NOT NULL,
    SegAnos_1 nvarchar(200) NULL
)
GO
CREATE TABLE SegOpciones (
    SegOpciones_ClaveUsuarioSistema nvarchar(20) NOT NULL,
    SegOpciones_1 nvarchar(60) NULL,
    SegOpciones_2 nvarchar(100) NULL
)
GO
CREATE TABLE SegUsuarios (
    SegUsuarios_Clave nvarchar(10) NOT NULL,
    SegUsuarios_Nombre nvarchar(60) NULL,
    SegUsuarios_Password nvarchar(20) NULL,
    SegUsuarios_MisReg nvarchar(1) NULL,
    SegUsuarios_Zon nvarchar(1) NULL,
    SegUsuarios_Zon1 nvarchar(3) NULL,
    SegUsuarios_Zon2 nvarchar(3) NULL,
    SegUsuarios_Zon3 nvarchar(3) NULL,
    SegUsuarios_Zon4 nvarchar(3) NULL,
    SegUsuarios_Zon5 nvarchar(3) NULL,
    SegUsuarios_Zon6 nvarchar(3) NULL,
    SegUsuarios_Zon7 nvarchar(3) NULL,
    SegUsuarios_Zon8 nvarchar(3) NULL
)
GO
CREATE TABLE SegBitacora (
    SegBitacora_Fecha datetime NOT NULL,
    SegBitacora_ClaveUsuario nvarchar(10) NULL,
    SegBitacora_NombreUsuario nvarchar(60) NULL,
    SegBitacora_Sistema nvarchar(2) NULL,
    SegBitacora_Tipo nvarchar(1) NULL,
    SegBitacora_Actividad nvarchar(200) NULL
)
GO

DROP DATABASE IF EXISTS BDPol
GO
CREATE DATABASE BDPol
GO
USE BDPol
GO
CREATE TABLE OpeFol (
    OpeFol_Cve nvarchar(4) NOT NULL,
    OpeFol_1 int NOT NULL
)
GO
CREATE PROCEDURE sp_FolioFac AS
    UPDATE OpeFol SET OpeFol_1 = OpeFol_1 + 1 WHERE OpeFol_Cve = '0001';
    SELECT OpeFol_1 FROM OpeFol WHERE OpeFol_Cve = '0001';
GO
CREATE TABLE PolCli (
    PolCli_Cve nvarchar(5) NOT NULL,
    PolCli_1 nvarchar(50) NULL,
    PolCli_2 nvarchar(50) NULL,
    PolCli_3 nvarchar(50) NULL,
    PolCli_4 nvarchar(50) NULL,
    PolCli_5 nvarchar(50) NULL,
    PolCli_6 nvarchar(50) NULL,
    PolCli_7 nvarchar(50) NULL,
    PolCli_8 nvarchar(50) NULL,
    PolCli_9 nvarchar(50) NULL,
    PolCli_10 nvarchar(50) NULL,
    PolCli_11 nvarchar(50) NULL,
    PolCli_12 nvarchar(50) NULL,
    PolCli_13 nvarchar(50) NULL,
    PolCli_14 nvarchar(50) NULL,
    PolCli_15 nvarchar(50) NULL,
    PolCli_16 nvarchar(50) NULL,
    PolCli_17 nvarchar(50) NULL,
    PolCli_18 nvarchar(50) NULL,
    PolCli_19 nvarchar(50) NULL,
    PolCli_20 nvarchar(50) NULL,
    PolCli_21 nvarchar(50) NULL,
    PolCli_22 nvarchar(50) NULL,
    PolCli_23 nvarchar(50) NULL,
    PolCli_24 nvarchar(50) NULL,
    PolCli_25 nvarchar(50) NULL,
    PolCli_26 nvarchar(50) NULL,
    PolCli_27 nvarchar(50) NULL
)
GO
CREATE TABLE PolSis (
    PolSis_Cve nvarchar(3) NOT NULL,
    PolSis_Des nvarchar(60) NULL
)
GO
CREATE VIEW vwSis AS
    SELECT PolSis_Cve AS aCve, PolSis_Des AS aDes FROM PolSis
GO
CREATE TABLE PolAse (
    PolAse_Cve nvarchar(50) NULL,
    PolAse_1 nvarchar(50) NULL,
    PolAse_2 nvarchar(50) NULL,
    PolAse_3 nvarchar(50) NULL,
    PolAse_4 nvarchar(50) NULL
)
GO
CREATE TABLE PolZon (
    PolZon_Cve nvarchar(50) NULL,
    PolZon_1 nvarchar(50) NULL,
    PolZon_2 nvarchar(200) NULL,
    PolZon_3 nvarchar(200) NULL,
    PolZon_4 nvarchar(200) NULL,
    PolZon_5 nvarchar(200) NULL
)
GO
CREATE TABLE PolPrm (
    PolPrm_Cve nvarchar(50) NULL,
    PolPrm_1 nvarchar(50) NULL,
    PolPrm_2 nvarchar(50) NULL,
    PolPrm_3 nvarchar(50) NULL,
    PolPrm_4 nvarchar(50) NULL,
    PolPrm_5 nvarchar(50) NULL,
    PolPrm_6 decimal(18,2) NULL,
    PolPrm_7 decimal(18,2) NULL,
    PolPrm_8 nvarchar(50) NULL,
    PolPrm_9 nvarchar(50) NULL,
    PolPrm_10 nvarchar(100) NULL,
    PolPrm_11 nvarchar(50) NULL,
    PolPrm_12 nvarchar(50) NULL,
    PolPrm_13 nvarchar(50) NULL,
    PolPrm_14 nvarchar(50) NULL,
    PolPrm_15 int NULL,
    PolPrm_16 decimal(18,2) NULL
)
GO
CREATE TABLE PolHat (
    PolHat_Fol nvarchar(9) NULL,
    PolHat_NumAse nvarchar(10) NULL,
    PolHat_NomAse nvarchar(60) NULL,
    PolHat_NumCli nvarchar(5) NULL,
    PolHat_NomFis nvarchar(100) NULL,
    PolHat_NomCom nvarchar(100) NULL,
    PolHat_NumSis nvarchar(3) NULL,
    PolHat_NomSis nvarchar(60) NULL,
    PolHat_NomSol nvarchar(60) NULL,
    PolHat_FecAse datetime NULL,
    PolHat_HorAse nvarchar(20) NULL,
    PolHat_TieAse nvarchar(8) NULL,
    PolHat_CtoAse decimal(18,2) NULL,
    PolHat_DesAse nvarchar(1000) NULL
)
GO
CREATE VIEW vwHat AS
    SELECT PolHat_Fol AS aFolio, PolHat_FecAse AS aFecAse, PolHat_HorAse AS aHorAse, PolHat_TieAse AS aTieAse, PolHat_NumAse AS aNumAse, PolHat_NomAse AS aNomAse, PolHat_NumCli AS aNumCli, PolHat_NomFis AS aNomFis, PolHat_NomCom AS aNomCom, PolHat_NomSol AS aNomSol, PolHat_NumSis AS aNumSis, PolHat_NomSis AS aNomSis, PolHat_CtoAse AS aCtoAse, PolHat_DesAse AS aDesAse
    FROM PolHat
GO
CREATE TABLE PolHse (
    PolHse_0 nvarchar(9) NULL,
    PolHse_1 nvarchar(1) NULL,
    PolHse_2 nvarchar(8) NULL,
    PolHse_3 datetime NULL,
    PolHse_4 nvarchar(5) NULL,
    PolHse_5 nvarchar(100) NULL,
    PolHse_6 nvarchar(100) NULL,
    PolHse_7 nvarchar(60) NULL,
    PolHse_8 nvarchar(60) NULL,
    PolHse_9 nvarchar(60) NULL,
    PolHse_10 nvarchar(60) NULL,
    PolHse_11 nvarchar(60) NULL,
    PolHse_12 nvarchar(3) NULL,
    PolHse_13 decimal(18,2) NULL,
    PolHse_14 nvarchar(200) NULL,
    PolHse_15 nvarchar(1) NULL,
    PolHse_16 decimal(18,2) NULL,
    PolHse_17 nvarchar(1) NULL,
    PolHse_18 nvarchar(60) NULL,
    PolHse_19 nvarchar(3) NULL,
    PolHse_20 nvarchar(60) NULL,
    PolHse_21 nvarchar(1) NULL,
    PolHse_22 nvarchar(1) NULL,
    PolHse_23 datetime NULL,
    PolHse_24 nvarchar(1) NULL
)
GO

DROP DATABASE IF EXISTS BDOpe_$(Licencia)_$(Ano)
GO
CREATE DATABASE BDOpe_$(Licencia)_$(Ano)
GO
USE BDOpe_$(Licencia)_$(Ano)
GO
CREATE TABLE OpePrm (
    OpePrm_Cve nvarchar(4) NULL,
    OpePrm_1 nvarchar(100) NULL,
    OpePrm_2 nvarchar(100) NULL,
    OpePrm_3 nvarchar(100) NULL,
    OpePrm_4 nvarchar(100) NULL,
    OpePrm_5 nvarchar(100) NULL,
    OpePrm_6 nvarchar(100) NULL,
    OpePrm_7 nvarchar(100) NULL,
    OpePrm_8 nvarchar(100) NULL,
    OpePrm_9 nvarchar(100) NULL,
    OpePrm_10 nvarchar(100) NULL,
    OpePrm_11 nvarchar(100) NULL,
    OpePrm_12 nvarchar(100) NULL,
    OpePrm_13 decimal(18,2) NULL,
    OpePrm_14 nvarchar(100) NULL,
    OpePrm_15 decimal(18,2) NULL,
    OpePrm_16 nvarchar(100) NULL,
    OpePrm_17 nvarchar(100) NULL,
    OpePrm_18 nvarchar(100) NULL,
    OpePrm_19 nvarchar(100) NULL,
    OpePrm_20 nvarchar(100) NULL,
    OpePrm_21 nvarchar(100) NULL,
    OpePrm_22 nvarchar(100) NULL,
    OpePrm_23 nvarchar(100) NULL,
    OpePrm_24 nvarchar(100) NULL,
    OpePrm_25 nvarchar(100) NULL,
    OpePrm_26 nvarchar(250) NULL,
    OpePrm_27 nvarchar(100) NULL,
    OpePrm_28 nvarchar(100) NULL,
    OpePrm_29 nvarchar(100) NULL,
    OpePrm_30 nvarchar(100) NULL,
    OpePrm_31 nvarchar(100) NULL,
    OpePrm_32 nvarchar(250) NULL,
    OpePrm_33 nvarchar(100) NULL,
    OpePrm_34 nvarchar(100) NULL,
    OpePrm_35 nvarchar(100) NULL,
    OpePrm_36 nvarchar(100) NULL,
    OpePrm_37 nvarchar(100) NULL,
    OpePrm_38 nvarchar(100) NULL,
    OpePrm_39 nvarchar(100) NULL,
    OpePrm_40 nvarchar(100) NULL,
    OpePrm_41 nvarchar(100) NULL,
    OpePrm_42 nvarchar(100) NULL,
    OpePrm_43 nvarchar(100) NULL,
    OpePrm_44 nvarchar(100) NULL,
    OpePrm_45 nvarchar(100) NULL,
    OpePrm_46 nvarchar(100) NULL,
    OpePrm_47 nvarchar(100) NULL,
    OpePrm_48 nvarchar(100) NULL,
    OpePrm_49 nvarchar(100) NULL,
    OpePrm_50 nvarchar(100) NULL,
    OpePrm_51 nvarchar(100) NULL,
    OpePrm_52 nvarchar(100) NULL,
    OpePrm_53 nvarchar(100) NULL,
    OpePrm_54 nvarchar(100) NULL,
    OpePrm_55 nvarchar(100) NULL,
    OpePrm_56 nvarchar(100) NULL,
    OpePrm_57 nvarchar(100) NULL,
    OpePrm_58 nvarchar(100) NULL,
    OpePrm_59 nvarchar(100) NULL,
    OpePrm_60 nvarchar(100) NULL,
    OpePrm_61 nvarchar(100) NULL,
    OpePrm_62 nvarchar(100) NULL,
    OpePrm_63 nvarchar(100) NULL,
    OpePrm_64 nvarchar(100) NULL,
    OpePrm_65 nvarchar(100) NULL,
    OpePrm_66 nvarchar(100) NULL,
    OpePrm_67 nvarchar(100) NULL,
    OpePrm_68 nvarchar(100) NULL,
    OpePrm_69 nvarchar(100) NULL,
    OpePrm_70 nvarchar(100) NULL,
    OpePrm_71 nvarchar(100) NULL,
    OpePrm_72 int NULL,
    OpePrm_73 nvarchar(100) NULL,
    OpePrm_74 nvarchar(100) NULL,
    OpePrm_75 nvarchar(100) NULL,
    OpePrm_76 nvarchar(100) NULL,
    OpePrm_77 nvarchar(100) NULL,
    OpePrm_78 nvarchar(100) NULL,
    OpePrm_79 nvarchar(100) NULL,
    OpePrm_80 nvarchar(100) NULL,
    OpePrm_81 nvarchar(100) NULL,
    OpePrm_82 nvarchar(100) NULL,
    OpePrm_83 nvarchar(100) NULL,
    OpePrm_84 nvarchar(100) NULL,
    OpePrm_85 nvarchar(100) NULL,
    OpePrm_86 nvarchar(100) NULL,
    OpePrm_87 nvarchar(100) NULL,
    OpePrm_88 nvarchar(100) NULL,
    OpePrm_89 nvarchar(100) NULL,
    OpePrm_90 nvarchar(100) NULL,
    OpePrm_91 nvarchar(100) NULL,
    OpePrm_92 nvarchar(100) NULL,
    OpePrm_93 nvarchar(100) NULL,
    OpePrm_94 nvarchar(100) NULL,
    OpePrm_95 nvarchar(100) NULL,
    OpePrm_96 nvarchar(100) NULL,
    OpePrm_97 nvarchar(100) NULL,
    OpePrm_98 nvarchar(100) NULL,
    OpePrm_99 nvarchar(100) NULL,
    OpePrm_100 nvarchar(100) NULL,
    OpePrm_101 nvarchar(250) NULL,
    OpePrm_102 nvarchar(250) NULL,
    OpePrm_103 decimal(18,2) NULL,
    OpePrm_104 decimal(18,2) NULL,
    OpePrm_105 decimal(18,2) NULL,
    OpePrm_106 decimal(18,2) NULL
)
GO
CREATE TABLE OpeCli (
    OpeCli_Cve nvarchar(5) NULL,
    OpeCli_Rfc nvarchar(50) NULL,
    OpeCli_Nom nvarchar(100) NULL,
    OpeCli_3 nvarchar(50) NULL,
    OpeCli_4 nvarchar(50) NULL,
    OpeCli_Ciu nvarchar(50) NULL,
    OpeCli_6 nvarchar(50) NULL,
    OpeCli_7 nvarchar(50) NULL,
    OpeCli_8 nvarchar(50) NULL,
    OpeCli_9 nvarchar(100) NULL,
    OpeCli_10 nvarchar(50) NULL,
    OpeCli_11 nvarchar(50) NULL,
    OpeCli_Gpo nvarchar(50) NULL,
    OpeCli_13 nvarchar(50) NULL,
    OpeCli_14 nvarchar(50) NULL,
    OpeCli_15 nvarchar(50) NULL,
    OpeCli_16 nvarchar(50) NULL,
    OpeCli_17 nvarchar(50) NULL,
    OpeCli_18 nvarchar(50) NULL,
    OpeCli_19 nvarchar(50) NULL,
    OpeCli_20 nvarchar(50) NULL,
    OpeCli_21 nvarchar(50) NULL,
    OpeCli_22 nvarchar(50) NULL,
    OpeCli_23 nvarchar(50) NULL,
    OpeCli_Zon nvarchar(50) NULL,
    OpeCli_NomCom nvarchar(100) NULL,
    OpeCli_26 nvarchar(50) NULL,
    OpeCli_27 nvarchar(50) NULL,
    OpeCli_28 nvarchar(100) NULL
)
GO
CREATE TABLE OpeCiu (
    OpeCiu_Cve nvarchar(50) NULL,
    OpeCiu_Ciu nvarchar(50) NULL,
    OpeCiu_Edo nvarchar(50) NULL,
    OpeCiu_3 nvarchar(50) NULL
)
GO
CREATE TABLE OpeGpo (
    OpeGpo_Clave nvarchar(50) NULL,
    OpeGpo_1 nvarchar(50) NULL
)
GO
CREATE TABLE OpeZon (
    OpeZon_Cve nvarchar(50) NULL,
    OpeZon_1 nvarchar(50) NULL,
    OpeZon_2 nvarchar(50) NULL,
    OpeZon_3 nvarchar(50) NULL,
    OpeZon_4 nvarchar(50) NULL,
    OpeZon_5 nvarchar(200) NULL
)
GO
CREATE TABLE OpeEnv (
    OpeEnv_0 datetime NULL,
    OpeEnv_1 nvarchar(50) NULL,
    OpeEnv_2 nvarchar(50) NULL,
    OpeEnv_3 nvarchar(50) NULL,
    OpeEnv_4 nvarchar(100) NULL,
    OpeEnv_5 nvarchar(100) NULL,
    OpeEnv_6 nvarchar(100) NULL
)
GO

DROP DATABASE IF EXISTS BDCxc_$(Licencia)_$(Ano)
GO
CREATE DATABASE BDCxc_$(Licencia)_$(Ano)
GO
USE BDCxc_$(Licencia)_$(Ano)
GO
CREATE TABLE CxcCdx (
    CxcCdx_Cve nvarchar(10) NULL,
    CxcCdx_Doc nvarchar(10) NULL,
    CxcCdx_Num nvarchar(10) NULL,
    CxcCdx_Cli nvarchar(5) NULL,
    CxcCdx_Nom nvarchar(100) NULL,
    CxcCdx_Nat nvarchar(1) NULL,
    CxcCdx_Deb decimal(18,2) NOT NULL DEFAULT 0,
    CxcCdx_Hab decimal(18,2) NOT NULL DEFAULT 0,
    CxcCdx_Fec datetime NULL,
    CxcCdx_Ven datetime NULL
)
GO

DROP DATABASE IF EXISTS BDCnt_$(Licencia)_$(Ano)
GO
CREATE DATABASE BDCnt_$(Licencia)_$(Ano)
GO
