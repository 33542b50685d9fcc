-- System catalog (setting ScrSistema), named BeSistema: users, login log, profiles, menus and menu rights,
-- user departments, dictionary and languages, screen permissions.

CREATE TABLE [dbo].[USR_RST2_T1003Perfis] (
    [IntT1003Idperfil] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StrT1003NomePerfil] nvarchar(255),
    [BitT1003Activo] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[USR_RST2_T1001Utilizadores] (
    [IntT1001IdUtilizador] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntT1001IdPerfil] int,
    [IntT1001IdEticadata] int,
    [StrT1001Login] nvarchar(100),
    [StrT1001Password] nvarchar(255),
    [StrT1001Utilizador] nvarchar(255),
    [Str1001Email] nvarchar(255),
    [Str1001Telemovel] nvarchar(255),
    [Str1001Telefone] nvarchar(255),
    [Str1001voipuser] nvarchar(255),
    [Str1001voippassword] nvarchar(255),
    [Str1001Lingua] nvarchar(255),
    [Bln1001SuperUtilizador] bit DEFAULT 0,
    [Bln1001Formulas] bit DEFAULT 0,
    [Bln1001Administrador] bit DEFAULT 0,
    [Bln1001Alertas] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[USR_RST2_T000_Logs] (
    [IntT1000Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntT1000IdUtilizador] int,
    [BitT1000In] bit DEFAULT 0,
    [DtmT1000Data] datetime
)
GO

CREATE TABLE [dbo].[USR_Rst2_T1004Menus] (
    [IntT1004Id] int NOT NULL PRIMARY KEY,
    [StrT1004Nome] nvarchar(255),
    [StrT1004NomePai] nvarchar(255),
    [IntT1004Nivel] int,
    [StrT1004Texto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[USR_Rst2_T1005MenusAcessos] (
    [IntT1005IdPerfil] int,
    [IntT1005NomeMenu] nvarchar(255),
    [BitT1005Ativo] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[USR_RST3_UtilizadorDepartamento] (
    [intIdUtilizador] int,
    [intIdDepartamento] int,
    [bitAtivo] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[USR_RST3_Idiomas] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strAbreviatura] nvarchar(255),
    [strLingua] nvarchar(255),
    [bitLinguaBase] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[USR_RST3_Dicionario] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strHash] nvarchar(255),
    [strForm] nvarchar(255),
    [strCampo] nvarchar(255),
    [intTamanho] int,
    [intNivel] int,
    [strLingua] nvarchar(255),
    [strTexto] nvarchar(max)
)
GO

CREATE TABLE [dbo].[USR_RST3_PerfisFormularios] (
    [intIdPerfil] int,
    [strNomeFormulario] nvarchar(255),
    [intNivel] int,
    [bitCriar] bit DEFAULT 0,
    [bitAlterar] bit DEFAULT 0,
    [bitEliminar] bit DEFAULT 0
)
GO

CREATE VIEW [dbo].[USR_Rst3_View_DepartamentoUtilizador] AS
SELECT d.intIdDepartamento, d.intIdUtilizador, u.StrT1001Login
FROM USR_RST3_UtilizadorDepartamento d
JOIN USR_RST2_T1001Utilizadores u ON u.IntT1001IdUtilizador = d.intIdUtilizador
WHERE d.bitAtivo = 1
GO

CREATE VIEW [dbo].[USR_Rst3_View_DicionarioNiveis] AS
SELECT intId, strHash, strForm, strCampo, intTamanho, strLingua, strTexto, ISNULL(intNivel, 1) AS intNivel
FROM USR_RST3_Dicionario
GO

-- First profile and first user: login admin, password admin
INSERT INTO [dbo].[USR_RST2_T1003Perfis] ([StrT1003NomePerfil], [BitT1003Activo]) VALUES ('Administrador', 1)
GO

INSERT INTO [dbo].[USR_RST2_T1001Utilizadores] ([IntT1001IdPerfil], [IntT1001IdEticadata], [StrT1001Login], [StrT1001Password],
    [StrT1001Utilizador], [Str1001Email], [Str1001Telemovel], [Str1001Telefone], [Str1001voipuser], [Str1001voippassword],
    [Str1001Lingua], [Bln1001SuperUtilizador], [Bln1001Formulas], [Bln1001Administrador], [Bln1001Alertas])
VALUES (1, 0, 'admin', 'admin', 'Administrador', '', '', '', '', '', 'PT', 1, 1, 1, 0)
GO

INSERT INTO [dbo].[USR_RST3_Idiomas] ([strAbreviatura], [strLingua], [bitLinguaBase]) VALUES ('PT', N'Português', 1)
GO

-- Full rights of the first profile on the reports screen (the only screen that reads them)
INSERT INTO [dbo].[USR_RST3_PerfisFormularios] ([intIdPerfil], [strNomeFormulario], [intNivel], [bitCriar], [bitAlterar], [bitEliminar])
VALUES (1, 'FormMapas', 9, 1, 1, 1)
GO
