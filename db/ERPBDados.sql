-- ERP company catalog (setting ERPBDados; the program's views name it Emp_CYDARO):
-- the ERP tables the program reads and writes with plain SQL and those its views read, which the ERP stand-in
-- (stubs/Eticadata) also keeps what is saved through its API in, with the tables and columns that API's objects
-- and documents need besides.

CREATE TABLE [dbo].[Tbl_Gce_Artigos] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [bitInactivo] bit DEFAULT 0,
    [intCodTaxaIvaVenda] int,
    [strAbrevMedVnd] nvarchar(255),
    [strTpArtigo] nvarchar(255),
    [strCodCategoria] nvarchar(255),
    [bitNaoMovStk] bit DEFAULT 0,
    [bitRetencaoIRS] bit DEFAULT 0,
    [bitAfectaIntrastat] bit DEFAULT 0,
    [strObs] nvarchar(max),
    [CA_Risco] bit DEFAULT 0,
    [CA_GOTS] bit DEFAULT 0,
    [CA_Validade] int,
    [fltPCR] float,
    [strLocalizacao] nvarchar(255),
    [intCodigoInterno] int,
    [intCodTaxaIvaCompra] int,
    [intCodTaxaIvaVenda2] int,
    [strAbrevMedCmp] nvarchar(255),
    [strAbrevMedStk] nvarchar(255),
    [bitDispAPV] bit DEFAULT 1,
    [bitLotes] bit DEFAULT 0,
    [intTipoComposicao] int,
    [strCodBarras] nvarchar(255),
    [strCodFamilia] nvarchar(255),
    [imgImagem] varbinary(max)
)
GO

-- An article's sales prices (intNumero from 1), bill of materials and lots
CREATE TABLE [dbo].[Tbl_Gce_ArtigosPrecos] (
    [strCodArtigo] nvarchar(100),
    [intNumero] int,
    [fltPreco] float,
    [bitIvaIncluido] bit DEFAULT 0,
    [strAbrevMoeda] nvarchar(100),
    CONSTRAINT [UQ_Tbl_Gce_ArtigosPrecos] UNIQUE ([strCodArtigo], [intNumero])
)
GO

CREATE TABLE [dbo].[Tbl_Gce_ArtigosComposicao] (
    [strCodArtigo] nvarchar(100),
    [intLinha] int,
    [intNumComponente] int,
    [intTpCalculo] int,
    [strCodArmazem] nvarchar(100),
    [strCodComponente] nvarchar(100),
    [strFormula] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Gce_ArtigosComposicao] UNIQUE ([strCodArtigo], [intLinha])
)
GO

CREATE TABLE [dbo].[Tbl_Gce_ArtigosLotes] (
    [strCodArtigo] nvarchar(100),
    [strCodLote] nvarchar(100),
    [strDescricao] nvarchar(255),
    [dtmDataFabrico] datetime,
    [dtmDataValidade] datetime,
    CONSTRAINT [UQ_Tbl_Gce_ArtigosLotes] UNIQUE ([strCodArtigo], [strCodLote])
)
GO

-- References: articles in a horizontal by vertical grid (pieces by sizes), linked in Tbl_Gce_ArtigosReferencias
CREATE TABLE [dbo].[Tbl_Gce_Referencias] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [strCodGrelhaHor] nvarchar(100),
    [strCodGrelhaVer] nvarchar(100),
    [strTpArtigo] nvarchar(255),
    [strCodCategoria] nvarchar(255),
    [strObs] nvarchar(max),
    [bitAfectaIntrastat] bit DEFAULT 0,
    [bitRetencaoIRS] bit DEFAULT 0,
    [bitNaoMovStk] bit DEFAULT 0,
    [intCodTaxaIvaCompra] int,
    [intCodTaxaIvaVenda] int,
    [strAbrevMedCmp] nvarchar(255),
    [strAbrevMedVnd] nvarchar(255),
    [strAbrevMedStk] nvarchar(255),
    [strSeparador1] nvarchar(10),
    [strSeparador2] nvarchar(10),
    [strSeparador3] nvarchar(10),
    [strSeparador4] nvarchar(10),
    [strCodPautal] nvarchar(255),
    [strCodFamilia] nvarchar(255),
    [imgImagem] varbinary(max)
)
GO

-- Families and their types (intNivel: the family level the type is for)
CREATE TABLE [dbo].[Tbl_Gce_TiposFamilias] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [intNivel] int
)
GO

CREATE TABLE [dbo].[Tbl_Gce_Familias] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [strCodTpFamilia] nvarchar(100)
)
GO

CREATE TABLE [dbo].[Tbl_Taxas_Iva] (
    [intCodigo] int NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [fltTaxa] float
)
GO

CREATE TABLE [dbo].[Tbl_Gce_ArtigosReferencias] (
    [strCodArtigo] nvarchar(100),
    [strCodReferencia] nvarchar(100),
    [strCodGrelhaHor] nvarchar(255),
    [strCodGrelhaHorLin] nvarchar(255),
    [strCodGrelhaVer] nvarchar(255),
    [strCodGrelhaVerLin] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Gce_ArtigosReferencias] UNIQUE ([strCodArtigo], [strCodReferencia])
)
GO

CREATE TABLE [dbo].[Tbl_Gce_ArtigosArmParamStk] (
    [strCodArtigo] nvarchar(100),
    [strCodArmazem] nvarchar(100),
    [fltStkMinimo] float,
    [fltStkMaximo] float,
    [fltStkReposicao] float,
    CONSTRAINT [UQ_Tbl_Gce_ArtigosArmParamStk] UNIQUE ([strCodArtigo], [strCodArmazem])
)
GO

CREATE TABLE [dbo].[Tbl_Gce_ArtigosReferenciasConfiguracao] (
    [strCodReferencia] nvarchar(100),
    [strCodGrelhaHor] nvarchar(100),
    [strCodGrelhaHorLin] nvarchar(100),
    [strCodGrelhaVer] nvarchar(100),
    [strCodGrelhaVerLin] nvarchar(100),
    [strValor] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Gce_ArtigosReferenciasConfiguracao] UNIQUE ([strCodReferencia], [strCodGrelhaHor], [strCodGrelhaHorLin], [strCodGrelhaVer], [strCodGrelhaVerLin])
)
GO

CREATE TABLE [dbo].[Tbl_Gce_ReferenciasConfiguracao] (
    [strCodReferencia] nvarchar(100),
    [intCodigo] int,
    [strValor] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Gce_ReferenciasConfiguracao] UNIQUE ([strCodReferencia], [intCodigo])
)
GO

-- Grids: intTipo 1 = sizes, 2 = colours
CREATE TABLE [dbo].[Tbl_Gce_Grelhas] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [intTipo] int
)
GO

CREATE TABLE [dbo].[Tbl_Gce_GrelhasLinhas] (
    [strCodGrelha] nvarchar(100),
    [strCodigo] nvarchar(100),
    [strDescricao] nvarchar(255),
    [intOrdem] int,
    CONSTRAINT [UQ_Tbl_Gce_GrelhasLinhas] UNIQUE ([strCodGrelha], [strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Gce_Armazens] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [CA_TPROD] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tbl_Clientes] (
    [intCodigo] int NOT NULL PRIMARY KEY,
    [strNome] nvarchar(255),
    [strNumContrib] nvarchar(255),
    [strCodCondPag] nvarchar(255),
    [bitInactivo] bit DEFAULT 0,
    [bitIsentoIVA] bit DEFAULT 0,
    [strCodMotivoIsencaoIVA] nvarchar(255),
    [strMotivoIsencaoIVA] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Fornecedores] (
    [intCodigo] int NOT NULL PRIMARY KEY,
    [strNome] nvarchar(255),
    [strMorada1] nvarchar(255),
    [strMorada2] nvarchar(255),
    [strLocalidade] nvarchar(255),
    [strTelefone] nvarchar(255),
    [strFax] nvarchar(255),
    [strEmail] nvarchar(255),
    [strObs] nvarchar(max),
    [strCodArmazem] nvarchar(255),
    [CA_ProdExt] bit DEFAULT 0,
    [bitInactivo] bit DEFAULT 0,
    [strCodPostal] nvarchar(255),
    [CA_Certificado] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tbl_CondPagamento] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Estados_Documento] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [bitInactivo] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tbl_Exercicios] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [dtmInicio] datetime,
    [dtmFim] datetime
)
GO

CREATE TABLE [dbo].[Tbl_Meios_Expedicao] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Moedas] (
    [strAbreviatura] nvarchar(100) NOT NULL PRIMARY KEY,
    [strNome] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Seccoes] (
    [strCodigo] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Tipos_Documentos] (
    [strAbreviatura] nvarchar(100) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255),
    [strCodArmazem] nvarchar(255),
    [strCodCondPag] nvarchar(255),
    [intTpEntidade] int,
    [intTpDocSAFT] int,
    [bitDispCompras] bit DEFAULT 0,
    [bitDispVendas] bit DEFAULT 0,
    [bitDispStocks] bit DEFAULT 0,
    [bitDispLiquidacoes] bit DEFAULT 0,
    [bitDispOrcamentos] bit DEFAULT 0,
    [bitDispEncomendas] bit DEFAULT 0,
    [CA_IMP] bit DEFAULT 0
)
GO

-- Orders of the ERP (ENCCL customer orders, ENCFO supplier orders); the open quantity of a line is
-- fltQuantidade - fltQuantidadeSatisfeita
CREATE TABLE [dbo].[Mov_Encomenda_Cab] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [strNumero] nvarchar(255),
    [intCodEntidade] int,
    [strNumRequisicao] nvarchar(255),
    [dtmDataRequisicao] datetime,
    [dtmDataVencimento] datetime,
    [bitAnulado] bit DEFAULT 0,
    [strNumExterno] nvarchar(255),
    [strCodCondPag] nvarchar(100),
    [strAbrevMoeda] nvarchar(100),
    [strObs] nvarchar(max),
    [dtmData] datetime,
    [dtmDataLancamento] datetime,
    [fltDescontoCab] float,
    [fltDescontoFin] float,
    [fltTotal] float,
    [strHoraCarga] nvarchar(100),
    [strMeioExpedicao] nvarchar(100),
    [strViatura] nvarchar(100),
    [intSaftDocNO] int,
    [strLocalCarga] nvarchar(255),
    [strLocalDescarga] nvarchar(255),
    [strArmazemOrigem] nvarchar(100),
    CONSTRAINT [UQ_Mov_Encomenda_Cab] UNIQUE ([strCodSeccao], [strAbrevTpDoc], [strCodExercicio], [intNumero])
)
GO

CREATE TABLE [dbo].[Mov_Encomenda_Lin] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [intNumLinha] int,
    [strCodArtigo] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [fltQuantidade] float,
    [fltQuantidadeSatisfeita] float,
    [intTipoLinha] int,
    [strCodArmazem] nvarchar(100),
    [strLote] nvarchar(100),
    [fltPrecoUnitario] float,
    [fltDesconto1] float,
    [fltDesconto2] float,
    [fltDesconto3] float,
    [strCodTaxaIva] nvarchar(100),
    [fltTaxaIva] float,
    [strMotivoIsencaoIVA] nvarchar(255),
    [strMotivoIsencaoIVACodOfi] nvarchar(100),
    [bitIntegrAnulPend] bit DEFAULT 0,
    [fltCustoTotal] float
)
GO

-- Purchase documents (goods receipts GEF, expedition to confection, imported invoices)
CREATE TABLE [dbo].[Mov_Compra_Cab] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [strNumero] nvarchar(255),
    [intCodEntidade] int,
    [strNumRequisicao] nvarchar(255),
    [bitAnulado] bit DEFAULT 0,
    [strNumExterno] nvarchar(255),
    [strCodCondPag] nvarchar(100),
    [strAbrevMoeda] nvarchar(100),
    [strObs] nvarchar(max),
    [dtmData] datetime,
    [dtmDataLancamento] datetime,
    [fltDescontoCab] float,
    [fltDescontoFin] float,
    [fltTotal] float,
    [strHoraCarga] nvarchar(100),
    [strMeioExpedicao] nvarchar(100),
    [strViatura] nvarchar(100),
    [intSaftDocNO] int,
    [strLocalCarga] nvarchar(255),
    [strLocalDescarga] nvarchar(255),
    [strArmazemOrigem] nvarchar(100),
    CONSTRAINT [UQ_Mov_Compra_Cab] UNIQUE ([strCodSeccao], [strAbrevTpDoc], [strCodExercicio], [intNumero])
)
GO

CREATE TABLE [dbo].[Mov_Compra_Lin] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [intNumLinha] int,
    [strCodArtigo] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [fltQuantidade] float,
    [intTipoLinha] int,
    [strCodArmazem] nvarchar(100),
    [strLote] nvarchar(100),
    [fltPrecoUnitario] float,
    [fltDesconto1] float,
    [fltDesconto2] float,
    [fltDesconto3] float,
    [strCodTaxaIva] nvarchar(100),
    [fltTaxaIva] float,
    [strMotivoIsencaoIVA] nvarchar(255),
    [strMotivoIsencaoIVACodOfi] nvarchar(100),
    [bitIntegrAnulPend] bit DEFAULT 0,
    [fltCustoTotal] float
)
GO

-- Stock documents (issues, receipts, transfers)
CREATE TABLE [dbo].[Mov_Stock_Cab] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [strNumero] nvarchar(255),
    [intCodEntidade] int,
    [strNumRequisicao] nvarchar(255),
    [bitAnulado] bit DEFAULT 0,
    [strNumExterno] nvarchar(255),
    [strCodCondPag] nvarchar(100),
    [strAbrevMoeda] nvarchar(100),
    [strObs] nvarchar(max),
    [dtmData] datetime,
    [dtmDataLancamento] datetime,
    [fltDescontoCab] float,
    [fltDescontoFin] float,
    [fltTotal] float,
    [strHoraCarga] nvarchar(100),
    [strMeioExpedicao] nvarchar(100),
    [strViatura] nvarchar(100),
    [intSaftDocNO] int,
    [strLocalCarga] nvarchar(255),
    [strLocalDescarga] nvarchar(255),
    [strArmazemOrigem] nvarchar(100),
    CONSTRAINT [UQ_Mov_Stock_Cab] UNIQUE ([strCodSeccao], [strAbrevTpDoc], [strCodExercicio], [intNumero])
)
GO

CREATE TABLE [dbo].[Mov_Stock_Lin] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [intNumLinha] int,
    [strCodArtigo] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [fltQuantidade] float,
    [intTipoLinha] int,
    [strCodArmazem] nvarchar(100),
    [strLote] nvarchar(100),
    [fltPrecoUnitario] float,
    [fltDesconto1] float,
    [fltDesconto2] float,
    [fltDesconto3] float,
    [strCodTaxaIva] nvarchar(100),
    [fltTaxaIva] float,
    [strMotivoIsencaoIVA] nvarchar(255),
    [strMotivoIsencaoIVACodOfi] nvarchar(100),
    [bitIntegrAnulPend] bit DEFAULT 0,
    [fltCustoTotal] float
)
GO

-- Production orders; bitAnulado is the order's cancelled state, Mov_Producao_Comp a line's components
CREATE TABLE [dbo].[Mov_Producao_Cab] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [strNumero] nvarchar(255),
    [intCodEntidade] int,
    [strNumRequisicao] nvarchar(255),
    [bitAnulado] bit DEFAULT 0,
    [strNumExterno] nvarchar(255),
    [strCodCondPag] nvarchar(100),
    [strAbrevMoeda] nvarchar(100),
    [strObs] nvarchar(max),
    [dtmData] datetime,
    [dtmDataLancamento] datetime,
    [fltDescontoCab] float,
    [fltDescontoFin] float,
    [fltTotal] float,
    [strHoraCarga] nvarchar(100),
    [strMeioExpedicao] nvarchar(100),
    [strViatura] nvarchar(100),
    [intSaftDocNO] int,
    [strLocalCarga] nvarchar(255),
    [strLocalDescarga] nvarchar(255),
    [strArmazemOrigem] nvarchar(100),
    [strAbrevTpDocFolhaObra] nvarchar(100),
    [strCodSeccaoFolhaObra] nvarchar(100),
    [strCodExercicioFolhaObra] nvarchar(100),
    [strOperador] nvarchar(100),
    CONSTRAINT [UQ_Mov_Producao_Cab] UNIQUE ([strCodSeccao], [strAbrevTpDoc], [strCodExercicio], [intNumero])
)
GO

CREATE TABLE [dbo].[Mov_Producao_Lin] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [intNumLinha] int,
    [strCodArtigo] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [fltQuantidade] float,
    [intTipoLinha] int,
    [strCodArmazem] nvarchar(100),
    [strLote] nvarchar(100),
    [fltPrecoUnitario] float,
    [fltDesconto1] float,
    [fltDesconto2] float,
    [fltDesconto3] float,
    [strCodTaxaIva] nvarchar(100),
    [fltTaxaIva] float,
    [strMotivoIsencaoIVA] nvarchar(255),
    [strMotivoIsencaoIVACodOfi] nvarchar(100),
    [bitIntegrAnulPend] bit DEFAULT 0,
    [fltCustoTotal] float
)
GO

CREATE TABLE [dbo].[Mov_Producao_Comp] (
    [strCodSeccao] nvarchar(100),
    [strAbrevTpDoc] nvarchar(100),
    [strCodExercicio] nvarchar(100),
    [intNumero] int,
    [intNumLinha] int,
    [intNumComp] int,
    [strCodArtigo] nvarchar(255),
    [strLote] nvarchar(100),
    [strCodArmazem] nvarchar(100),
    [intTpCalculo] int,
    [fltQuantidade] float,
    [fltFator] float
)
GO

-- Document types the program looks up: purchase import (CA_IMP), expedition to confection (GTEC),
-- customer and supplier orders
INSERT INTO [dbo].[Tbl_Tipos_Documentos] ([strAbreviatura], [strDescricao], [strCodArmazem], [strCodCondPag], [intTpEntidade], [intTpDocSAFT],
    [bitDispCompras], [bitDispVendas], [bitDispStocks], [bitDispLiquidacoes], [bitDispOrcamentos], [bitDispEncomendas], [CA_IMP])
VALUES ('VFA', 'Fatura de compra', 'A1', '', 2, 0, 1, 0, 0, 0, 0, 0, 1)
GO
INSERT INTO [dbo].[Tbl_Tipos_Documentos] ([strAbreviatura], [strDescricao], [strCodArmazem], [strCodCondPag], [intTpEntidade], [intTpDocSAFT],
    [bitDispCompras], [bitDispVendas], [bitDispStocks], [bitDispLiquidacoes], [bitDispOrcamentos], [bitDispEncomendas], [CA_IMP])
VALUES ('GTEC', N'Guia de transporte para confeção', 'A1', '', 2, 0, 1, 0, 1, 0, 0, 0, 0)
GO
INSERT INTO [dbo].[Tbl_Tipos_Documentos] ([strAbreviatura], [strDescricao], [strCodArmazem], [strCodCondPag], [intTpEntidade], [intTpDocSAFT],
    [bitDispCompras], [bitDispVendas], [bitDispStocks], [bitDispLiquidacoes], [bitDispOrcamentos], [bitDispEncomendas], [CA_IMP])
VALUES ('ENCCL', 'Encomenda de cliente', 'A1', '', 1, 0, 0, 1, 0, 0, 0, 1, 0)
GO
INSERT INTO [dbo].[Tbl_Tipos_Documentos] ([strAbreviatura], [strDescricao], [strCodArmazem], [strCodCondPag], [intTpEntidade], [intTpDocSAFT],
    [bitDispCompras], [bitDispVendas], [bitDispStocks], [bitDispLiquidacoes], [bitDispOrcamentos], [bitDispEncomendas], [CA_IMP])
VALUES ('ENCFO', 'Encomenda a fornecedor', 'A1', '', 2, 0, 1, 0, 0, 0, 0, 1, 0)
GO
INSERT INTO [dbo].[Tbl_Gce_Armazens] ([strCodigo], [strDescricao], [CA_TPROD]) VALUES ('A1', N'Armazém geral', 0)
GO
INSERT INTO [dbo].[Tbl_Moedas] ([strAbreviatura], [strNome]) VALUES ('EUR', 'Euro')
GO
CREATE TABLE [dbo].[Tbl_Gce_Unidades] (
    [strAbreviatura] nvarchar(255),
    [strDescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Gce_Categorias] (
    [strCodigo] nvarchar(255),
    [strDescricao] nvarchar(255)
)
GO

