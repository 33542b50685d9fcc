-- App catalog (setting ScrBDados), named BeProd_TELTELIN: the code reads [BeProd_TELTELIN].[dbo].[Mov_Recessao_Confecao_Lin].
-- Its views read the ERP company catalog by the three-part name Emp_CYDARO.dbo.<table>, so ERPBDados.sql runs first.

CREATE TABLE [dbo].[M01_PLN_OrdensFabrico_Cab] (
    [bitIniciado] bit,
    [chrEmp] nvarchar(255),
    [dtmDataInicio] datetime,
    [intIdMovimentoProd] int,
    [intNumero] int,
    [strAno] nvarchar(255),
    [strDoc] nvarchar(255),
    [strHash] nvarchar(255),
    [strNumero] nvarchar(255),
    [strCodDesenho] nvarchar(255),
    [strRefCliente] nvarchar(255),
    [strCodCliente] nvarchar(255),
    [strEncomenda] nvarchar(255),
    [fltQtdPrevista] float,
    [fltPecasHora] float,
    [intTempoSetup] int,
    [bitEliminado] bit,
    [bitConcluido] bit,
    [updateStamp] rowversion
)
GO

CREATE TABLE [dbo].[M01_PLN_OrdensFabrico_Lin] (
    [chrEmp] nvarchar(255),
    [intNumero] int,
    [strAno] nvarchar(255),
    [strCodMaquina] nvarchar(255),
    [strDoc] nvarchar(255),
    [intOrdem] int,
    [dtmInicio] datetime,
    [dtmFim] datetime,
    [updateStamp] rowversion
)
GO

CREATE TABLE [dbo].[M01_SSCC_Cab] (
    [bitEliminado] bit,
    [bitRecuperacao] bit,
    [dtmDataAlteracao] datetime,
    [dtmDataRecurepacao] datetime,
    [dtmDataTransArm] datetime,
    [dtmFimProducao] datetime,
    [dtmInicioProducao] datetime,
    [fltPeso] float,
    [fltQtdActual] float,
    [fltQtdNaoConforme] float,
    [fltQuantidadeEstampada] float,
    [fltQuantidadeInicial] float,
    [fltQuantidadeRecepcionada] float,
    [fltQuantidadeRecuperada] float,
    [intIdCabSSCC] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntIdExpedicao] int,
    [strArtigoCodigo] nvarchar(255),
    [strArtigoDescricao] nvarchar(255),
    [StrCarro] nvarchar(255),
    [strCodArmazem] nvarchar(255),
    [strDocEntradaERP] nvarchar(255),
    [StrDocumentoERP] nvarchar(255),
    [strIA_00_SSCC] nvarchar(255),
    [strIA_10_Lote] nvarchar(255),
    [strModulo] nvarchar(255),
    [strObs] nvarchar(max),
    [strPartidaCliente] nvarchar(255),
    [StrPeça] nvarchar(255),
    [StrTamanho] nvarchar(255),
    [strUser] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRecuperacao] nvarchar(255),
    [StrUserRespEntEstufa] nvarchar(255),
    [strUserRespEstampagem] nvarchar(255),
    [strUserRespExpedicao] nvarchar(255),
    [strUserRespQualidade] nvarchar(255),
    [strUserTransArm] nvarchar(255),
    [strIA_01_GTIN] nvarchar(255),
    [dtmDataRegisto] datetime,
    [bitSSCCMisto] bit,
    [bitGOTS] bit,
    [strOrdemFabrico] nvarchar(255),
    [bitBloqueado] bit,
    [dtmEntradaEstufa] datetime,
    [strCarroNaoConforme] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M02_SSCC_Lin] (
    [bitM2004Eliminado] bit,
    [fltM2004Quantidade] float,
    [intM2004IdLinSSCC] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strM2003SSCCCab] nvarchar(255),
    [strM2004CodArtigo] nvarchar(255),
    [strM2004Lote] nvarchar(255),
    [strM2004SSCCOrigem] nvarchar(255),
    [strM2004User] nvarchar(255),
    [intM2003IdCabSSCC] int,
    [intM2004Tipo] int,
    [dtmM2004DataRegisto] datetime,
    [strM2004UserEliminado] nvarchar(255),
    [dtmM2004DataAlteracao] datetime,
    [bitM2004Integrado] bit,
    [strM2004DocumentoSAP] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M03_MovimentosProducao] (
    [BitWarning] bit,
    [intIdMovimentoMaq] int,
    [StrSSCC] nvarchar(255),
    [strUserWarning] nvarchar(255),
    [intId] int IDENTITY(1,1) NOT NULL,
    [StrCodMaquina] nvarchar(255),
    [StrCodDesenho] nvarchar(255),
    [dtmInicioProducao] datetime,
    [strUserInicio] nvarchar(255),
    [strOrigemInicio] nvarchar(255),
    [dtmFimProducao] datetime,
    [strUserFim] nvarchar(255),
    [strOrigemFim] nvarchar(255),
    [fltQtd] float
)
GO

CREATE TABLE [dbo].[M03_TintasProducao] (
    [bitConcluido] bit,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [fltQtdAtual] float,
    [fltQtdEntrada] float,
    [intIdMovimentoMaq] int,
    [strMaquina] nvarchar(255),
    [strSSCC] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M03_TintasProducao_Consumos] (
    [dtmDataRegisto] datetime,
    [fltQtdConsumo] float,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intIdSSCC_Cab] int,
    [intIdTipoConsumo] int,
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M04_MaquinaPausas] (
    [dtmFimPausa] datetime,
    [dtmInicioPausa] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntIdMovimento] int,
    [strCodDesenho] nvarchar(255),
    [strCodMaquina] nvarchar(255),
    [strObservacoes] nvarchar(max),
    [strUserRegisto] nvarchar(255),
    [strUserAlteracao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M04_MovimentosMaquina] (
    [BitConcluida] bit,
    [IntId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StrCodDesenho] nvarchar(255),
    [StrCodMaquina] nvarchar(255),
    [DtmInicio] datetime,
    [DtmFim] datetime,
    [strUserInicio] nvarchar(255),
    [strUserFim] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M06_MovimentosEntrada_Cab] (
    [bitIntegradoEti] bit,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumDocumentoExterno] int,
    [intIdTipoDocumento] int,
    [intNumEntrada] int,
    [strTipoDocumento] nvarchar(255),
    [strNumDocumento] nvarchar(255),
    [strNomeFornecedor] nvarchar(255),
    [dtmDataEntrega] datetime,
    [strMatricula] nvarchar(255),
    [intIdDepartamento] int,
    [strUserRegisto] nvarchar(255),
    [dtmDataRegisto] datetime
)
GO

CREATE TABLE [dbo].[M07_MovimentosEntrada_Lin] (
    [bitEliminado] bit,
    [bitIntegrado] bit,
    [intIdLin] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intIdMovimentoCab] int,
    [strNumEncomenda] nvarchar(255),
    [strSSCC] nvarchar(255),
    [intNumLinEncomenda] int,
    [intNumLinha] int,
    [strLoteFornecedor] nvarchar(255),
    [strLoteInterno] nvarchar(255),
    [intIdLote] int,
    [fltQuantidade] float,
    [strUserRegisto] nvarchar(255),
    [dtmDataRegisto] datetime,
    [strCodArtigo] nvarchar(255),
    [strCodArmazem] nvarchar(255),
    [dtmDataAlteracao] datetime,
    [strUserAlteracao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M09_Solidez_Cab] (
    [BitFlorescente] bit,
    [IntId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntNumPartida] int,
    [StrCodArtigo] nvarchar(255),
    [StrCodMaq] nvarchar(255),
    [StrTargetIdade] nvarchar(255),
    [StrUser] nvarchar(255),
    [DtmDataRegisto] datetime
)
GO

CREATE TABLE [dbo].[M13_SSCC_QtdNaoConforme] (
    [dtmDataAlteracao] datetime,
    [dtmDataRecurepacao] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intQtdNaoConf] int,
    [intQtdRecuperada] int,
    [strUserAlteracao] nvarchar(255),
    [strUserRecuperacao] nvarchar(255),
    [strSSCC] nvarchar(255),
    [intIdMotivo] int
)
GO

CREATE TABLE [dbo].[M16_AmostrasCab] (
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intIdDesenho] int,
    [intNumCamadas] int,
    [strCodCliente] nvarchar(255),
    [strCodDesenho] nvarchar(255),
    [strRefCliente] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M17_AmostrasLin] (
    [bitEliminado] bit,
    [dtmAmostraEntregue] datetime,
    [dtmRegisto] datetime,
    [fltQtdOperadores] float,
    [intIdCab] int,
    [intIdSSCCAmostra] int,
    [intIdVersao] int,
    [strObs] nvarchar(max),
    [strUserEliminado] nvarchar(255),
    [strUserEntrega] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    [dtmInicioProd] datetime,
    [dtmFimProd] datetime,
    [strUserProd] nvarchar(255),
    [strUserFimProd] nvarchar(255)
)
GO

CREATE TABLE [dbo].[M18_SubAmostrasLin] (
    [bitEliminado] bit DEFAULT 0,
    [bitOcsRcs] bit,
    [bitVersaoBloqueada] bit,
    [dtmAlteracao] datetime,
    [dtmRegisto] datetime,
    [fltConsTintaAmostras_C] float,
    [fltConsTintaAmostras_K] float,
    [fltConsTintaAmostras_M] float,
    [fltConsTintaAmostras_Y] float,
    [fltCustoPapelImp] float,
    [fltCustoPapelProt] float,
    [fltCustoTinta] float,
    [fltLarguraImp] float,
    [fltLarguraImpressa] float,
    [fltLarguraMateria] float,
    [fltPressao] float,
    [fltQtdEncomendada] float,
    [fltTemperatura] float,
    [fltVelocidade] float,
    [intColorBalanceBlack] int,
    [intColorBalanceCyan] int,
    [intColorBalanceMagenta] int,
    [intColorBalanceYellow] int,
    [intColorInput1_B] int,
    [intColorInput1_G] int,
    [intColorInput1_R] int,
    [intColorInput2_B] int,
    [intColorInput2_G] int,
    [intColorInput2_R] int,
    [intColorInput3_B] int,
    [intColorInput3_G] int,
    [intColorInput3_R] int,
    [intColorInput4_B] int,
    [intColorInput4_G] int,
    [intColorInput4_R] int,
    [intColorOutput1_C] int,
    [intColorOutput1_K] int,
    [intColorOutput1_M] int,
    [intColorOutput1_Y] int,
    [intColorOutput2_C] int,
    [intColorOutput2_K] int,
    [intColorOutput2_M] int,
    [intColorOutput2_Y] int,
    [intColorOutput3_C] int,
    [intColorOutput3_K] int,
    [intColorOutput3_M] int,
    [intColorOutput3_Y] int,
    [intColorOutput4_C] int,
    [intColorOutput4_K] int,
    [intColorOutput4_M] int,
    [intColorOutput4_Y] int,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intIdDesenho] int,
    [intIdEstado] int,
    [intIdLadoSublimar] int,
    [intIdMaquina] int,
    [intIdMaquinaSub] int,
    [intIdPapelImpressao] int,
    [intIdPapelProtecao] int,
    [intIdTinta] int,
    [intIdTipoSublimado] int,
    [intIdVersaoPai] int,
    [intNumVersao] int,
    [intPercCotton] int,
    [intPercElastane] int,
    [intPercOutro1] int,
    [intPercOutro2] int,
    [intPercOutro3] int,
    [intPercPoliester] int,
    [strArtigoCliente] nvarchar(255),
    [strArtigoEnc] nvarchar(255),
    [strCodDesenho] nvarchar(255),
    [strColorInput1] nvarchar(255),
    [strColorInput2] nvarchar(255),
    [strColorInput3] nvarchar(255),
    [strColorInput4] nvarchar(255),
    [strDescOutro1] nvarchar(255),
    [strDescOutro2] nvarchar(255),
    [strDescOutro3] nvarchar(255),
    [strDesignacaoPerfil] nvarchar(255),
    [strEstado] nvarchar(255),
    [strFicheiroImpressao] nvarchar(255),
    [strGuiasEntrada] nvarchar(255),
    [strInfoObs] nvarchar(max),
    [strLadoSublimar] nvarchar(255),
    [strMaquina] nvarchar(255),
    [strMaquinaSub] nvarchar(255),
    [strMateriaObs] nvarchar(max),
    [strMPass] nvarchar(255),
    [strOS_PO] nvarchar(255),
    [strPapelImpressao] nvarchar(255),
    [strPapelProtecao] nvarchar(255),
    [strParImpObs] nvarchar(max),
    [strParSubObs] nvarchar(max),
    [strPerfil] nvarchar(255),
    [strQualidade] nvarchar(255),
    [strSubContrato] nvarchar(255),
    [strTinta] nvarchar(255),
    [strTipoCertificacao] nvarchar(255),
    [strTipoSublimado] nvarchar(255),
    [strTipoVersao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_Encomenda_Cab] (
    [bitAnulado] bit DEFAULT 0,
    [bitConcluida] bit DEFAULT 0,
    [dtmData] datetime,
    [dtmDataAlteracao] datetime,
    [dtmDataConcluida] datetime,
    [dtmDataRegisto] datetime,
    [dtmEstado] datetime,
    [fltDesconto] decimal(18,4),
    [fltTotal] decimal(18,4),
    [fltTotalDesconto] decimal(18,4),
    [intERP_Numero] int,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumero] int,
    [strCodCliente] nvarchar(255),
    [strCodMoeda] nvarchar(255),
    [strCodPag] nvarchar(255),
    [strERP_Exercicio] nvarchar(255),
    [strERP_Numero] nvarchar(255),
    [strERP_Seccao] nvarchar(255),
    [strERP_TipoDoc] nvarchar(255),
    [strEstado] nvarchar(255),
    [strEstadoObs] nvarchar(max),
    [strExercicio] nvarchar(255),
    [strHash] nvarchar(100),
    [strNomeCliente] nvarchar(255),
    [strNumExterno] nvarchar(255),
    [strObs] nvarchar(max),
    [strSeccao] nvarchar(255),
    [strTipoDoc] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    [updateStamp] rowversion,
    CONSTRAINT [UQ_Mov_Encomenda_Cab] UNIQUE ([strHash])
)
GO

CREATE TABLE [dbo].[Mov_Encomenda_Lin] (
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [fltDesconto] decimal(18,4),
    [fltIVA] decimal(18,4),
    [fltPreco] decimal(18,4),
    [fltQtd] decimal(18,4),
    [fltTotalDesconto] decimal(18,4),
    [fltTotalLinha] decimal(18,4),
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intLinha] int,
    [intNumero] int,
    [intPosicao] int,
    [intTipoLinha] int,
    [strCodArtigo] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [strExercicio] nvarchar(100),
    [strHashCab] nvarchar(255),
    [strIVA] nvarchar(255),
    [strSeccao] nvarchar(100),
    [strTipoDoc] nvarchar(100),
    [strUnidade] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Encomenda_Lin] UNIQUE ([strSeccao], [strExercicio], [strTipoDoc], [intNumero], [intLinha])
)
GO

CREATE TABLE [dbo].[Mov_Encomenda_Modelos] (
    [bitJogadorGR] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [fltQtd] decimal(18,4),
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intIdEquipamento] int,
    [intLinha] int,
    [intNumero] int,
    [strCodArtigo] nvarchar(255),
    [strCodCor] nvarchar(255),
    [strCodEquipa] nvarchar(255),
    [strCodEquipamento] nvarchar(255),
    [strCodJogador] nvarchar(255),
    [strCodModelo] nvarchar(255),
    [strCodTamanho] nvarchar(255),
    [strDescCor] nvarchar(255),
    [strDescModelo] nvarchar(255),
    [strDescTamanho] nvarchar(255),
    [strExercicio] nvarchar(255),
    [strFamiliaModelo] nvarchar(255),
    [strHashCab] nvarchar(255),
    [strNomeJogador] nvarchar(255),
    [strNomeJogadorCamisola] nvarchar(255),
    [strNumJogador] nvarchar(255),
    [strSeccao] nvarchar(255),
    [strTipoDoc] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_Expedicao_Cab] (
    [bitCompleto] bit DEFAULT 0,
    [bitEliminado] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataExpedicao] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodConfecao] nvarchar(255),
    [strCodDocERP] nvarchar(255),
    [strCodMeioExpedicao] nvarchar(255),
    [strDescConfecao] nvarchar(255),
    [strMatricula] nvarchar(255),
    [StrNumDocERP] nvarchar(255),
    [strNumero] nvarchar(100),
    [strNumeroOf] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Expedicao_Cab] UNIQUE ([strNumero])
)
GO

CREATE TABLE [dbo].[Mov_Expedicao_Lin] (
    [bitEliminado] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataExpedicao] datetime,
    [dtmDataRegisto] datetime,
    [fltQtd] float,
    [strCodArtigo] nvarchar(255),
    [strCodConfecao] nvarchar(255),
    [strCodJogador] nvarchar(255),
    [strDescConfecao] nvarchar(255),
    [strNomeJogador] nvarchar(255),
    [strNumExpedicao] nvarchar(255),
    [strSSCC] nvarchar(100),
    [strTamanho] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Expedicao_Lin] UNIQUE ([strSSCC])
)
GO

CREATE TABLE [dbo].[Mov_Lotes] (
    [dtmDataValidadeMax] datetime,
    [dtmDataValidadeMin] datetime,
    [StrCodArtigo] nvarchar(255),
    [strLote] nvarchar(255),
    [intId] int IDENTITY(1,1) NOT NULL,
    [dtmDataRegisto] datetime,
    [strUserRegisto] nvarchar(255),
    [dtmDataAlteracao] datetime,
    [strUserAlteracao] nvarchar(255),
    [strMotivoAlteracao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_OrdemProducao_Cab] (
    [bitCompleto] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumCabEnc] int,
    [pdfDesenhoOF] varbinary(max),
    [strCodCliente] nvarchar(255),
    [strHash] nvarchar(255),
    [strHashCabEnc] nvarchar(255),
    [strLocalizacaoFicheiro] nvarchar(max),
    [strNomeCliente] nvarchar(255),
    [strNumero] nvarchar(100),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_OrdemProducao_Cab] UNIQUE ([strNumero])
)
GO

CREATE TABLE [dbo].[Mov_OrdemProducao_Lin] (
    [bitEliminado] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataExpedicao] datetime,
    [dtmDataRegisto] datetime,
    [fltQtd] float,
    [fltQtdProduzida] float,
    [imgDesenho] varbinary(max),
    [strCodArtigo] nvarchar(100),
    [strCodConfecao] nvarchar(255),
    [strCodCor] nvarchar(100),
    [strCodEquipamento] nvarchar(255),
    [strCodJogador] nvarchar(100),
    [strCodModelo] nvarchar(255),
    [strCodTamanho] nvarchar(100),
    [strDescArtigo] nvarchar(255),
    [strDescConfecao] nvarchar(255),
    [strDescCor] nvarchar(255),
    [strDescEquipamento] nvarchar(255),
    [strDescTamanho] nvarchar(255),
    [strHashCab] nvarchar(255),
    [strHashLin] nvarchar(255),
    [strNomeJogador] nvarchar(255),
    [strNumExpedicao] nvarchar(255),
    [strNumJogador] nvarchar(255),
    [strNumOfCab] nvarchar(100),
    [strSSCC] nvarchar(255),
    [strTamanho] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_OrdemProducao_Lin] UNIQUE ([strNumOfCab], [strCodArtigo], [strCodJogador], [strCodTamanho], [strCodCor])
)
GO

CREATE TABLE [dbo].[Mov_OrdemProducao_Seccoes] (
    [bitCompleto] bit DEFAULT 0,
    [strCodArtigo] nvarchar(100),
    [strCodJogador] nvarchar(100),
    [strCodSeccao] nvarchar(100),
    [strNumOf] nvarchar(100),
    CONSTRAINT [UQ_Mov_OrdemProducao_Seccoes] UNIQUE ([strNumOf], [strCodArtigo], [strCodSeccao], [strCodJogador])
)
GO

CREATE TABLE [dbo].[Mov_Ordens_Producao] (
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [dtmFimProducao] datetime,
    [dtmFimSetup] datetime,
    [dtmInicioProducao] datetime,
    [dtmInicioSetup] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumero] int,
    [strAno] nvarchar(255),
    [strCodEmp] nvarchar(255),
    [strHashOrdem] nvarchar(100),
    [strSubUserAlteracao] nvarchar(255),
    [strSubUserRegisto] nvarchar(255),
    [strTipoDoc] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Ordens_Producao] UNIQUE ([strHashOrdem])
)
GO

CREATE TABLE [dbo].[Mov_OrdensFabrico_Cab] (
    [bitAnulado] bit DEFAULT 0,
    [bitPulmao] bit DEFAULT 0,
    [bitTrabalhaFds] bit DEFAULT 0,
    [bitTrabalhaFeriados] bit DEFAULT 0,
    [bitTrabalhaFerias] bit DEFAULT 0,
    [bitTrabalhaPontes] bit DEFAULT 0,
    [dtmData] datetime,
    [dtmDataAlteracao] datetime,
    [dtmDataAnulacao] datetime,
    [dtmDataFim] datetime,
    [dtmDataInicio] datetime,
    [dtmDataLimite] datetime,
    [dtmDataRegisto] datetime,
    [fltOperadores] float,
    [fltQtd] float,
    [intDuracaoTicks] bigint,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumero] int,
    [strAno] nvarchar(255),
    [strCodArtigo] nvarchar(255),
    [strCodCliente] nvarchar(255),
    [strCodEmp] nvarchar(255),
    [strHash] nvarchar(255),
    [strMaquina] nvarchar(255),
    [strNotas] nvarchar(max),
    [strNumero] nvarchar(255),
    [strNumExterno] nvarchar(255),
    [strObs] nvarchar(max),
    [strTipoDoc] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserAnulacao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    [updateStamp] rowversion
)
GO

CREATE TABLE [dbo].[Mov_OrdensFabrico_Interrupcoes] (
    [dtmDataAlteracao] datetime,
    [dtmDataFim] datetime,
    [dtmDataInicio] datetime,
    [dtmDataRegisto] datetime,
    [intDuracaoTicks] bigint,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intInterrupcao] int,
    [strHash] nvarchar(255),
    [strHashOF] nvarchar(255),
    [strObs] nvarchar(max),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_OrdensFabrico_Lin] (
    [bitSelecionado] bit DEFAULT 0,
    [strHashCab] nvarchar(255),
    [strCodArtigo] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [fltQtd] float
)
GO

CREATE TABLE [dbo].[Mov_OrdensMontagem_Arvore] (
    [bitSelecionada] bit DEFAULT 0,
    [strHashCab] nvarchar(255),
    [strCodArtigo] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [fltQtd] float
)
GO

CREATE TABLE [dbo].[Mov_OrdensMontagem_Cab] (
    [bitAnulado] bit DEFAULT 0,
    [bitPulmao] bit DEFAULT 0,
    [bitTrabalhaFds] bit DEFAULT 0,
    [bitTrabalhaFeriados] bit DEFAULT 0,
    [bitTrabalhaFerias] bit DEFAULT 0,
    [bitTrabalhaPontes] bit DEFAULT 0,
    [dtmData] datetime,
    [dtmDataAlteracao] datetime,
    [dtmDataAnulacao] datetime,
    [dtmDataFim] datetime,
    [dtmDataInicio] datetime,
    [dtmDataLimite] datetime,
    [dtmDataRegisto] datetime,
    [fltOperadores] float,
    [fltQtdProduzir] float,
    [intDuracaoTicks] bigint,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumero] int,
    [strAno] nvarchar(255),
    [strCodArtigo] nvarchar(255),
    [strCodCliente] nvarchar(255),
    [strCodEmp] nvarchar(255),
    [strHash] nvarchar(255),
    [strMaquina] nvarchar(255),
    [strNotas] nvarchar(max),
    [strNumero] nvarchar(255),
    [strNumExterno] nvarchar(255),
    [strObs] nvarchar(max),
    [strTipoDoc] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserAnulacao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    [updateStamp] rowversion
)
GO

CREATE TABLE [dbo].[Mov_OrdensMontagem_Interrupcoes] (
    [dtmDataAlteracao] datetime,
    [dtmDataFim] datetime,
    [dtmDataInicio] datetime,
    [dtmDataRegisto] datetime,
    [intDuracaoTicks] bigint,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intInterrupcao] int,
    [strHash] nvarchar(255),
    [strHashOM] nvarchar(255),
    [strObs] nvarchar(max),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_Packing_Cab] (
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intIdDocumento] int,
    [strCodCliente] nvarchar(255),
    [strCodEquipa] nvarchar(255),
    [strCodEquipamento] nvarchar(255),
    [strERPNumeroEncomenda] nvarchar(255),
    [strNomeCliente] nvarchar(255),
    [strNomeEquipa] nvarchar(255),
    [strNomeEquipamento] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Packing_Cab] UNIQUE ([intIdDocumento])
)
GO

CREATE TABLE [dbo].[Mov_Packing_Lin] (
    [fltQtdSSCCOrigemAplicada] float,
    [intIdDocumentoCab] int,
    [intQtdSSCCMisto] int,
    [strCodFamilia] nvarchar(255),
    [strCodJogador] nvarchar(255),
    [strCodModelo] nvarchar(255),
    [strCodTamanho] nvarchar(255),
    [strDescFamilia] nvarchar(255),
    [strDescTamanho] nvarchar(255),
    [strNomeJogador] nvarchar(255),
    [strNomeModelo] nvarchar(255),
    [strSSCCMisto] nvarchar(100),
    [strSSCCOrigem] nvarchar(100),
    CONSTRAINT [UQ_Mov_Packing_Lin] UNIQUE ([strSSCCOrigem], [strSSCCMisto])
)
GO

CREATE TABLE [dbo].[Mov_Producao] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strSSCC] nvarchar(100),
    [fltQtdProd] float,
    [fltQtdQuebra] float,
    [dtmDataRegisto] datetime,
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_Producao_Rolos] (
    [dtmDataRegisto] datetime,
    [fltQtdAProduzir] float,
    [fltQtdProduzida] float,
    [fltQtdQuebras] float,
    [intIdRolo] int,
    [strHashLin] nvarchar(255),
    [strNumOf] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Producao_Rolos] UNIQUE ([intIdRolo])
)
GO

CREATE TABLE [dbo].[Mov_Producao_Seccao] (
    [bitCompleto] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [fltQtd] float,
    [fltQtdProduzida] decimal(18,4),
    [strCodArtigo] nvarchar(100),
    [strCodJogador] nvarchar(100),
    [strCodSeccao] nvarchar(100),
    [strNumOF] nvarchar(100),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Producao_Seccao] UNIQUE ([strNumOF], [strCodArtigo], [strCodSeccao], [strCodJogador])
)
GO

CREATE TABLE [dbo].[Mov_Recessao_Confecao_Cab] (
    [dtmDataAlteracao] datetime,
    [dtmDataRececao] datetime,
    [dtmDataRegisto] datetime,
    [intIdDocumento] int,
    [strMatricula] nvarchar(255),
    [strNumDocumento] nvarchar(255),
    [strTipoDoc] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Mov_Recessao_Confecao_Cab] UNIQUE ([intIdDocumento])
)
GO

CREATE TABLE [dbo].[Mov_Recessao_Confecao_Lin] (
    [fltQtdExpedida] float,
    [fltQtdRececionada] float,
    [strArmazemOrigem] nvarchar(255),
    [strCodArmazemDestino] nvarchar(255),
    [strCodArtigo] nvarchar(255),
    [strCodEstanteDestino] nvarchar(255),
    [strCodJogador] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [strERP_Numero] nvarchar(255),
    [strLocalizacaoDestino] nvarchar(255),
    [strNumDocumento] nvarchar(100),
    [strNumeroExpedicao] nvarchar(255),
    [strPosicaoDestino] nvarchar(255),
    [strSSCC] nvarchar(100),
    [strSSCCRececionado] nvarchar(100),
    CONSTRAINT [UQ_Mov_Recessao_Confecao_Lin] UNIQUE ([strNumDocumento], [strSSCC], [strSSCCRececionado])
)
GO

CREATE TABLE [dbo].[Mov_SSCC_Cab] (
    [bitEliminado] bit DEFAULT 0,
    [bitFechado] bit DEFAULT 0,
    [bitSSCCMisto] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [fltQtdActual] float,
    [fltQuantidadeInicial] float,
    [strArtigoCodigo] nvarchar(255),
    [strCodArmazem] nvarchar(255),
    [strHashOrdem] nvarchar(255),
    [strIA_00_SSCC] nvarchar(255),
    [strIA_10_Lote] nvarchar(255),
    [strLocalizacao] nvarchar(255),
    [strOrdemFabrico] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL,
    [strArtigoDescricao] nvarchar(255),
    [strTamanho] nvarchar(255),
    [strPeca] nvarchar(255),
    [dtmDataProducao] datetime,
    [strPartida] nvarchar(255),
    [strCarro] nvarchar(255),
    [fltPeso] float,
    [strModulo] nvarchar(255),
    [strObs] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_SSCC_Estados] (
    [dtmDataRegisto] datetime,
    [intEstado] int,
    [strSSCC] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Mov_TiposInterrupcao] (
    [Codigo] int,
    [Descricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T000_CoresPantone] (
    [StrCodigoPantone] nvarchar(255),
    [StrRGB] nvarchar(255),
    [StrWebCode] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T01_Artigos] (
    [BitActivo] bit,
    [BitEliminado] bit,
    [BitFechado] bit,
    [DtmAlteracao] datetime,
    [DtmDataRegisto] datetime,
    [FltQtdPrevista] float,
    [StrCodCliente] nvarchar(255),
    [StrCodigo] nvarchar(255),
    [StrDescricao] nvarchar(255),
    [StrEstado] nvarchar(255),
    [StrNomeCliente] nvarchar(255),
    [StrObs] nvarchar(max),
    [strTipo] nvarchar(255),
    [StrUserAlteracao] nvarchar(255),
    [StrUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T02_SubArtigos] (
    [BitActivo] bit,
    [BitFechado] bit,
    [DtmAlteracao] datetime,
    [DtmDataRegisto] datetime,
    [StrCodArtigoFilho] nvarchar(255),
    [StrCodArtigoPai] nvarchar(255),
    [StrCodCor] nvarchar(255),
    [StrCodTipoPeca] nvarchar(255),
    [StrDescricao] nvarchar(255),
    [StrObs] nvarchar(max),
    [StrTipoMaterial] nvarchar(255),
    [StrTpTamanho] nvarchar(255),
    [StrUserAlteracao] nvarchar(255),
    [StrUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T030_DesenhosCab] (
    [bitAmostra] bit,
    [BitEliminado] bit,
    [BitFechado] bit,
    [DtmDataFechado] datetime,
    [FltPercentagem] float,
    [IntIdDesenho] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntIdRegraQualidade] int,
    [StrCodCaderno] nvarchar(255),
    [StrCodCliente] nvarchar(255),
    [StrCodDesenho] nvarchar(255),
    [StrCodDesenhoCliente] nvarchar(255),
    [StrCodMarca] nvarchar(255),
    [StrDescricaoDesenho] nvarchar(255),
    [StrDesenhoPai] nvarchar(255),
    [StrLocalizacaoEstampado] nvarchar(255),
    [StrModoRececao] nvarchar(255),
    [StrObs] nvarchar(max),
    [StrResponsavelCli] nvarchar(255),
    [StrTargetIdades] nvarchar(255),
    [StrUserFechado] nvarchar(255),
    [StrUserRegisto] nvarchar(255),
    [DtmDataRegisto] datetime,
    [StrImagem] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T030_DesenhosComunicaoCliente] (
    [dtmData] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodCliente] nvarchar(255),
    [strCodDesenho] nvarchar(255),
    [strDataAlteracao] nvarchar(255),
    [strMensagem] nvarchar(max),
    [strUser] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T031_DesenhosVersoes] (
    [BitVersaoFinalizada] bit,
    [DtmDataFinalizada] datetime,
    [IntIdVersao] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StrUserFinalizada] nvarchar(255),
    [IntIdDesenho] int,
    [IntNumVersao] int,
    [ChrTipo] nvarchar(10),
    [StrCodVersao] nvarchar(255),
    [StrDescritivoVersao] nvarchar(max),
    [StrObsVersao] nvarchar(max),
    [BitVersaoAprovada] bit,
    [BitVersaoEncomendada] bit,
    [FltAltura] float,
    [FltLargura] float,
    [IntIdTipoAlteracao] int,
    [StrRazao] nvarchar(255),
    [IntIdVersaoBase] int,
    [StrUserRegisto] nvarchar(255),
    [DtmDataRegisto] datetime,
    [DtmDataAprovada] datetime,
    [StrUserAprovada] nvarchar(255),
    [DtmDataEncomendada] datetime,
    [StrUserEncomendada] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T032_DesenhosProcesso] (
    [BitEliminado] bit,
    [BitVersaoDuplicada] bit,
    [DtmDataCamada] datetime,
    [DtmDataFormula] datetime,
    [IntIdFormula] int,
    [IntIdProcesso] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntIdTpQuadro] int,
    [IntIdVersao] int,
    [IntNumLinhas] int,
    [IntNumOrdem] int,
    [StrAngulo] nvarchar(255),
    [StrCamada] nvarchar(255),
    [StrCodMaquina] nvarchar(255),
    [StrPantone] nvarchar(255),
    [StrUserAlteracaoQuadro] nvarchar(255),
    [StrUserCamada] nvarchar(255),
    [StrUserFormula] nvarchar(255),
    [StrUserGravura] nvarchar(255),
    [IntTpRegua] int,
    [IntQtdRecladas] int,
    [BitCamadaDuplicadaGravura] bit,
    [StrNumEti] nvarchar(255),
    [IntTipoCamada] int,
    [FltAlturaQuadro] float,
    [FltLarguraQuadro] float,
    [StrObsQuadro] nvarchar(255),
    [DtmDataAlteracaoQuadro] datetime,
    [DtmDataEliminado] datetime,
    [StrUserEliminado] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T033_DesenhosQuadros] (
    [BitEliminado] bit,
    [DtmDataEliminado] datetime,
    [DtmDataRegisto] datetime,
    [FltAlturaQuadro] float,
    [FltLarguraQuadro] float,
    [IntId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntIdMotivo] int,
    [IntIdProcesso] int,
    [IntIdTpQuadro] int,
    [IntNumLinhas] int,
    [StrAngulo] nvarchar(255),
    [StrObservacoes] nvarchar(max),
    [StrObsQuadro] nvarchar(max),
    [StrUserEliminado] nvarchar(255),
    [StrUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T033_TiposQuadros] (
    [BitEliminado] bit,
    [intAngulo] int,
    [IntIdTpQuadro] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumeroLinhas] int,
    [StrCodTpQuadro] nvarchar(255),
    [StrDescTpQuadro] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T034_TintasFormulas] (
    [BitEliminado] bit,
    [StrCodArtigo] nvarchar(255),
    [StrSSCC] nvarchar(255),
    [IntIdFormula] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StrDescricao] nvarchar(255),
    [StrCamada] nvarchar(255),
    [StrObs] nvarchar(255),
    [StrLote] nvarchar(255),
    [StrUserRegisto] nvarchar(255),
    [DtmDataRegisto] datetime,
    [StrWebCode] nvarchar(255),
    [StrDocEti] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T036_TiposComponentes] (
    [IntIdTpComponente] int,
    [StrCodTpComponente] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T037_TiposRegua] (
    [IntTpRegua] int,
    [StrCodTpRegua] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T038_TiposAlteracoes] (
    [ChrTipo] nvarchar(255),
    [IntId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StrDescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T039_TiposRegrasControloQualidade] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strRegra] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T03_Desenhos] (
    [BitActivo] bit,
    [BitFechado] bit,
    [DtmAlteracao] datetime,
    [DtmDataRegisto] datetime,
    [FltAltura] float,
    [FltLargura] float,
    [FltTempEstufa] float,
    [IntId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntIdArtigoCliente] int,
    [IntQtdPecasHora] int,
    [IntVelocidadeEstufa] int,
    [StrCodArtigoCliente] nvarchar(255),
    [StrCodCliente] nvarchar(255),
    [StrCodCor] nvarchar(255),
    [StrCodDesenho] nvarchar(255),
    [StrDescricaoDesenho] nvarchar(255),
    [StrObs] nvarchar(max),
    [StrReferenciaERP] nvarchar(255),
    [StrUserAlteracao] nvarchar(255),
    [StrUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T04_Tamanhos] (
    [StrCodTamanho] nvarchar(255),
    [Tam] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T07_Maquinas] (
    [BitManutencao] bit,
    [intid] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntQtdCamadas] int,
    [intTipoMaquina] int,
    [StrCodMaquina] nvarchar(255),
    [StrDescricao] nvarchar(255),
    [StrPlaneamentoIP] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T09_Cores] (
    [StrCodCor] nvarchar(255),
    [StrNomeCor] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T11_ControlFornecedores] (
    [intCodEntrada] int,
    [intCodFornecedor] int,
    [strParametro1] nvarchar(255),
    [strParametro2] nvarchar(255),
    [strParametro3] nvarchar(255),
    [strParametro4] nvarchar(255),
    [strParametro5] nvarchar(255),
    [strParametro6] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T12_TiposRecepcao] (
    [StrNomeTipo] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T14_Empresa] (
    [bitAtivo] bit,
    [StrCharEmp] nvarchar(255),
    [StrDescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T17_Marcas] (
    [StrCodigo] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T18_Marcas_CadernosEncargos] (
    [StrCodCadernoEncargos] nvarchar(255),
    [StrCodMarca] nvarchar(255),
    [StrDescricao] nvarchar(255),
    [BitAlertaRisco] bit,
    [BitImpedeRisco] bit
)
GO

CREATE TABLE [dbo].[T19_TiposProducao] (
    [bitNecessitaPesagem] bit,
    [strCodigo] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T20_TiposSublimado] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strDescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[t21_TiposLadoSublimar] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strdescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[t22_Consumiveis] (
    [intid] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strdescricao] nvarchar(255),
    [strTipo] nvarchar(255)
)
GO

CREATE TABLE [dbo].[t23_perfil] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strdescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[t24_qualidade] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strdescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[t25_TiposMPass] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strdescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[t26_Estados] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strdescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T27_TiposCertificacao] (
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strdescricao] nvarchar(255)
)
GO

CREATE TABLE [dbo].[T99_0204_SubArtTam] (
    [BitEliminado] bit,
    [DtmDataRegisto] datetime,
    [fltPesoReferencia] float,
    [StrCodArtigo] nvarchar(255),
    [StrCodArtigoCliente] nvarchar(255),
    [StrCodDesenho] nvarchar(255),
    [StrCodSubArtigo] nvarchar(255),
    [StrCodTamanho] nvarchar(255),
    [StrCodTpPeca] nvarchar(255),
    [StrUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Alertas] (
    [dtmDataRegisto] datetime,
    [intDepartamento] int,
    [intTipoAlerta] int,
    [strMensagem] nvarchar(max),
    [strModulo] nvarchar(255),
    [strPosto] nvarchar(255),
    [strTitulo] nvarchar(255),
    [strUserAlerta] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Armazens] (
    [bitEliminado] bit DEFAULT 0,
    [BitRececao] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataEliminado] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [StrCodigo] nvarchar(100),
    [strCodigoERP] nvarchar(255),
    [StrDescricao] nvarchar(255),
    [StrLocalizacaoRececao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserEliminado] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Armazens] UNIQUE ([StrCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Armazens_Estantes] (
    [bitEliminado] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataEliminado] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodEstante] nvarchar(100),
    [strDescricao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserEliminado] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Armazens_Estantes] UNIQUE ([strCodEstante])
)
GO

CREATE TABLE [dbo].[Tbl_Armazens_Posicoes] (
    [bitEliminado] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataEliminado] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodPosicao] nvarchar(100),
    [strDescricao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserEliminado] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Armazens_Posicoes] UNIQUE ([strCodPosicao])
)
GO

CREATE TABLE [dbo].[Tbl_ArmazensLocalizacoes] (
    [bitEliminado] bit DEFAULT 0,
    [BitPushBack] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataEliminado] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IntNivel] int,
    [IntQtdDimensoes] int,
    [StrCodArmazem] nvarchar(255),
    [strCodigo] nvarchar(100),
    [StrEstante] nvarchar(255),
    [StrPosicao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserEliminado] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_ArmazensLocalizacoes] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Artigos] (
    [bitControlaLotes] bit DEFAULT 0,
    [bitControlaSeries] bit DEFAULT 0,
    [BitEliminado] bit DEFAULT 0,
    [bitIvaIncluido] bit DEFAULT 0,
    [bitNovo] bit DEFAULT 0,
    [DtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [fltIVA] float,
    [fltPrecoCompra] float,
    [fltPrecoVenda] float,
    [intCodIVA] int,
    [strCategoria] nvarchar(255),
    [strCodArtigo] nvarchar(255),
    [strCodBarras] nvarchar(255),
    [strCodFamilia] nvarchar(255),
    [strCodFornecedor] nvarchar(255),
    [StrCodigoArtigo] nvarchar(255),
    [StrCodigoObra] nvarchar(255),
    [strCodTipoUnidade] nvarchar(255),
    [strDescricao] nvarchar(255),
    [strReferenciaFornecedor] nvarchar(255),
    [StrUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_BeReport_Cab] (
    [bitAuditoria] bit DEFAULT 0,
    [bitDefault] bit DEFAULT 0,
    [bitEliminado] bit DEFAULT 0,
    [intNum] int,
    [strHashFicheiro] nvarchar(255),
    [strTipoDoc] nvarchar(255)
)
GO

-- The default layouts of the sublimation sheets (FormSubAmostras): <PathBeReportRoot>\SUBAMOSTRA-1_.repx, SUBPROD-1_.repx
INSERT INTO [dbo].[Tbl_BeReport_Cab] (bitAuditoria, bitDefault, bitEliminado, intNum, strHashFicheiro, strTipoDoc) VALUES (0, 1, 0, 1, NULL, 'SUBAMOSTRA')
INSERT INTO [dbo].[Tbl_BeReport_Cab] (bitAuditoria, bitDefault, bitEliminado, intNum, strHashFicheiro, strTipoDoc) VALUES (0, 1, 0, 1, NULL, 'SUBPROD')
GO

CREATE TABLE [dbo].[Tbl_Campos] (
    [strNomeCampo] nvarchar(255),
    [strNomeVariavel] nvarchar(255),
    [strObjecto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_EncomendasLight] (
    [bitAnulado] bit DEFAULT 0,
    [bitConcluida] bit DEFAULT 0,
    [dtmDataConclusao] datetime,
    [dtmDataEntrega] datetime,
    [dtmDataInicioProd] datetime,
    [dtmDataPrevistaEntrega] datetime,
    [dtmDataRegisto] datetime,
    [dtmEmArmazem] datetime,
    [fltDescontoTotal] decimal(18,4),
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intNumero] int,
    [strCodCliente] nvarchar(255),
    [strCodMoeda] nvarchar(255),
    [strCodPag] nvarchar(255),
    [strExercicio] nvarchar(255),
    [strNomeCliente] nvarchar(255),
    [strNomePDF] nvarchar(255),
    [strNumExterno] nvarchar(255),
    [strObs] nvarchar(max),
    [strSeccao] nvarchar(255),
    [strTipoDoc] nvarchar(255),
    [strUserArmazem] nvarchar(255),
    [strUserConcluido] nvarchar(255),
    [strUserEntregue] nvarchar(255),
    [strUserInicioProd] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Equipa] (
    [bitInativo] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strAbreviatura] nvarchar(255),
    [strCodigo] nvarchar(100),
    [strEpoca] nvarchar(255),
    [strEscalao] nvarchar(255),
    [strGenero] nvarchar(255),
    [strHash] nvarchar(255),
    [strNome] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Equipa] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Equipamento] (
    [bitAlternativo] bit DEFAULT 0,
    [bitInativo] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [pdfEquipamento] varbinary(max),
    [strCodEquipa] nvarchar(255),
    [strCodigo] nvarchar(100),
    [strDescricao] nvarchar(255),
    [strLocalizacaoFicheiro] nvarchar(max),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Equipamento] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Equipamento_Familia] (
    [bitGuardaRedes] bit DEFAULT 0,
    [bitInativo] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [strCodEquipamento] nvarchar(100),
    [strCodFamilia] nvarchar(100),
    [strCodigoCor] nvarchar(100),
    [strCodModelo] nvarchar(100),
    [strDescricaoCor] nvarchar(255),
    [strGrelhaCor] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Equipamento_Familia] UNIQUE ([strCodEquipamento], [strCodFamilia], [bitGuardaRedes], [strCodModelo], [strCodigoCor])
)
GO

CREATE TABLE [dbo].[Tbl_Escalao] (
    [strCodigo] nvarchar(100),
    [strEscalao] nvarchar(255),
    [strIdade] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Escalao] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Familia] (
    [bitInativo] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [strCodigo] nvarchar(100),
    [strDescricao] nvarchar(255),
    [strGrelha] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Familia] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Genero] (
    [bitEliminado] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [strCodigo] nvarchar(100),
    [strDescricao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Genero] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Historico_Cab] (
    [dtmDataDocumento] datetime,
    [dtmDataLancamento] datetime,
    [dtmDataRegisto] datetime,
    [fltDescontoCabecalho] float,
    [fltDescontoFinanceiro] float,
    [strCodFornecedor] nvarchar(255),
    [strExercicio] nvarchar(255),
    [strGuidDocumento] nvarchar(255),
    [strGuidPerfil] nvarchar(255),
    [strNumExterno] nvarchar(255),
    [strSeccao] nvarchar(255),
    [strTipoDocumento] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Historico_Lin] (
    [dtmDataRegisto] datetime,
    [fltDesconto1] float,
    [fltDesconto2] float,
    [fltDesconto3] float,
    [fltPrecoUnit] float,
    [fltQtd] float,
    [fltTotalLinha] float,
    [strArmazem] nvarchar(255),
    [strCodArtigo] nvarchar(255),
    [strCodBarras] nvarchar(255),
    [strGuidCab] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Jogador] (
    [bitGuardaRedes] bit DEFAULT 0,
    [bitInativo] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strCodEquipa] nvarchar(255),
    [strCodigo] nvarchar(100),
    [strHash] nvarchar(255),
    [strNome] nvarchar(255),
    [strNomeCamisola] nvarchar(255),
    [strNumeroCamisola] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Jogador] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Jogador_Tamanho] (
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [strCodFamilia] nvarchar(100),
    [strCodJogador] nvarchar(100),
    [strTamanho] nvarchar(255),
    [strTamanhoDescricao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Jogador_Tamanho] UNIQUE ([strCodJogador], [strCodFamilia])
)
GO

CREATE TABLE [dbo].[Tbl_LocalizacaoQuadros] (
    [IntId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [dtmData] datetime,
    [strCliente] nvarchar(255),
    [strCodCliente] nvarchar(255),
    [strCodDesenho] nvarchar(255),
    [strNumQuadros] nvarchar(255),
    [strNumEstante] nvarchar(255),
    [BitProducao] bit DEFAULT 0,
    [BitAmostras] bit DEFAULT 0,
    [bitEliminado] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tbl_Maquinas] (
    [strArmazem] nvarchar(255),
    [strCodigo] nvarchar(255),
    [strDescricao] nvarchar(255),
    [intTipo] int
)
GO

CREATE TABLE [dbo].[Tbl_Modelo] (
    [bitInativo] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intCodIVA] int,
    [strCaminhoImagem] nvarchar(max),
    [strCodFamilia] nvarchar(255),
    [strCodigo] nvarchar(100),
    [strCodTipoArtigo] nvarchar(255),
    [strCodUnidade] nvarchar(255),
    [strDescricao] nvarchar(255),
    [strDescritivo] nvarchar(max),
    [strGrelhaCor] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Modelo] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_Modelo_Seccao] (
    [dtmDataRegisto] datetime,
    [strCodModelo] nvarchar(100),
    [strCodSeccao] nvarchar(100),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Modelo_Seccao] UNIQUE ([strCodModelo], [strCodSeccao])
)
GO

CREATE TABLE [dbo].[Tbl_Motivos] (
    [bitEliminado] bit DEFAULT 0,
    [bitInterrupcao] bit DEFAULT 0,
    [bitQuebra] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [strCod] nvarchar(100),
    [strDescricao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Motivos] UNIQUE ([strCod])
)
GO

CREATE TABLE [dbo].[Tbl_MotivosQuebra] (
    [strCodMotivo] nvarchar(255),
    [strDescricaoMotivo] nvarchar(255),
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [bitExterno] bit DEFAULT 0,
    [bitNaoEstampado] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tbl_Perfis_Cab] (
    [bitInativo] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [strCodFornecedor] nvarchar(255),
    [strGuidPerfil] nvarchar(255),
    [strNomePerfil] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Perfis_Lin] (
    [bitEliminado] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [intOrdem] int,
    [strGuidPerfil] nvarchar(255),
    [strNomeCampo] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_QuadrosMotivos] (
    [bitInactivo] bit DEFAULT 0,
    [intId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [strMotivo] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Seccao_Interrupcoes] (
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [strCodMotivo] nvarchar(255),
    [strCodOf] nvarchar(255),
    [strCodSeccao] nvarchar(255),
    [strDescMotivo] nvarchar(255),
    [strDescSeccao] nvarchar(255),
    [strHashOF] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Seccao_Quebras] (
    [dtmDataRegisto] datetime,
    [fltQtdConforme] float,
    [fltQtdNaoConforme] float,
    [strCodArtigo] nvarchar(255),
    [strCodModelo] nvarchar(255),
    [strCodMotivo] nvarchar(255),
    [strCodOF] nvarchar(255),
    [strCodSeccao] nvarchar(255),
    [strDescArtigo] nvarchar(255),
    [strDescMotivo] nvarchar(255),
    [strDescricaoQuebras] nvarchar(255),
    [strDescSeccao] nvarchar(255),
    [strUserRegisto] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Seccoes] (
    [bitEliminado] bit DEFAULT 0,
    [bitExterno] bit DEFAULT 0,
    [bitProducao] bit DEFAULT 0,
    [dtmDataAlteracao] datetime,
    [dtmDataRegisto] datetime,
    [intOrdem] int,
    [strCodigo] nvarchar(100),
    [strDescricao] nvarchar(255),
    [strUserAlteracao] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    CONSTRAINT [UQ_Tbl_Seccoes] UNIQUE ([strCodigo])
)
GO

CREATE TABLE [dbo].[Tbl_TintasFormulas_Tolerancias] (
    [fltPesoMin] float,
    [fltTolerancia] float,
    [strTipo] nvarchar(255)
)
GO

-- The SSCC header and lines under their older table and column names, by which the test bucket's write-off updates them
CREATE VIEW [dbo].[USR_Rst2_M2003_SSCC_Cab] AS
SELECT intIdCabSSCC AS intM2003IdCabSSCC, strIA_00_SSCC AS strM2003IA_00_SSCC, bitEliminado AS bitM2003Eliminado,
       dtmDataAlteracao AS dtmM2004DataAlteracao, StrDocumentoERP AS StrM2003DocumentoSAP
FROM M01_SSCC_Cab
GO

CREATE VIEW [dbo].[USR_Rst2_M2004_SSCC_Lin] AS
SELECT intM2004IdLinSSCC, strM2003SSCCCab, strM2004DocumentoSAP
FROM M02_SSCC_Lin
GO

-- Views over the ERP company catalog (Emp_CYDARO)

CREATE TABLE [dbo].[M05_EntradasCliente_Cab] (
    [intId] int IDENTITY(1,1) NOT NULL,
    [strExercicio] nvarchar(255),
    [strDocumento] nvarchar(255),
    [strCodCliente] nvarchar(255),
    [strUserRegisto] nvarchar(255),
    [dtmDataRegisto] datetime
);
GO

CREATE TABLE [dbo].[M05_EntradasCliente_Lin] (
    [intIdCab] int,
    [strSSCC] nvarchar(255),
    [strNumEncomenda] nvarchar(255),
    [dtmDataRegisto] datetime
);
GO

CREATE TABLE [dbo].[T035_TintasFormulasLin] (
    [IntIdLinha] int IDENTITY(1,1) NOT NULL,
    [IntIdFormula] int,
    [IntIdTpComponente] int,
    [StrCodArtigo] nvarchar(255),
    [FltQtd] float,
    [StrCodArmazem] nvarchar(255),
    [StrSSCCOrigem] nvarchar(255),
    [StrUser] nvarchar(255),
    [DtmDataRegisto] datetime,
    [BitEliminado] bit
);
GO

CREATE TABLE [dbo].[M09_Solidez_Lin] (
    [IntIdSolidez] int,
    [StrModo] nvarchar(255),
    [FltFriccao] float,
    [FltAgua] float,
    [FltTranspiracao] float,
    [FltSaliva] float,
    [StrUser] nvarchar(255),
    [DtmDataRegisto] datetime
);
GO

CREATE TABLE [dbo].[Tbl_Mapas] (
    [intId] int IDENTITY(1,1) NOT NULL,
    [strFamilia] nvarchar(255),
    [strNome] nvarchar(255),
    [strView] nvarchar(255),
    [bitEliminado] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tbl_Mapas_Perfis] (
    [intIdMapa] int,
    [intIdPerfil] int
)
GO

CREATE TABLE [dbo].[Tbl_Mapas_Filtros] (
    [intId] int IDENTITY(1,1) NOT NULL,
    [intIdMapa] int,
    [strNomeColuna] nvarchar(255),
    [strNomeFiltro] nvarchar(255),
    [strTipoColuna] nvarchar(255),
    [bitObrigatorio] bit DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tbl_Mapas_ColunasIdentificadoras] (
    [intIdMapa] int,
    [strColuna] nvarchar(255),
    [strFormulario] nvarchar(255)
)
GO

CREATE TABLE [dbo].[Tbl_Mapas_Vistas] (
    [intId] int IDENTITY(1,1) NOT NULL,
    [strFamilia] nvarchar(255),
    [strNomeMapa] nvarchar(255),
    [strNomeVista] nvarchar(255),
    [strUser] nvarchar(255),
    [strFiltroAplicado] nvarchar(255),
    [strLayout] nvarchar(max),
    [dtmDataRegisto] datetime,
    [dtmDataAlteracao] datetime
)
GO

CREATE TABLE [dbo].[Tbl_Alertas_Destinatarios] (
    [intPerfil] int,
    [strEmail] nvarchar(255),
    [strTipo] nvarchar(255),
    [bitInativo] bit DEFAULT 0
)
GO

CREATE VIEW [dbo].[USR_RST3_VIEW_ERP_Armazens] AS
SELECT strCodigo AS Armazem, strDescricao AS Descricao, strCodigo, strDescricao
FROM Emp_CYDARO.dbo.Tbl_Gce_Armazens
GO

CREATE VIEW [dbo].[View_ERP_Armazens] AS
SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Gce_Armazens
GO

CREATE VIEW [dbo].[View_ListaArmazens] AS
SELECT strCodigo, strDescricao, CA_TPROD FROM Emp_CYDARO.dbo.Tbl_Gce_Armazens
GO

CREATE VIEW [dbo].[View_ERP_Artigos] AS
SELECT a.strCodigo, a.strDescricao, a.bitInactivo, a.intCodTaxaIvaVenda, t.fltTaxa AS fltTaxaIvaVenda,
       a.strAbrevMedVnd, a.strTpArtigo, a.strCodCategoria, a.bitNaoMovStk, a.bitRetencaoIRS, a.bitAfectaIntrastat, a.strLocalizacao
FROM Emp_CYDARO.dbo.Tbl_Gce_Artigos a
LEFT JOIN Emp_CYDARO.dbo.Tbl_Taxas_Iva t ON t.intCodigo = a.intCodTaxaIvaVenda
GO

CREATE VIEW [dbo].[View_ERP_ListaArtigosComCA_Risco] AS
SELECT strCodigo, CA_Risco FROM Emp_CYDARO.dbo.Tbl_Gce_Artigos
GO

CREATE VIEW [dbo].[View_Eticadata_ArtigosGOTS] AS
SELECT strCodigo, CA_GOTS FROM Emp_CYDARO.dbo.Tbl_Gce_Artigos
GO

CREATE VIEW [dbo].[View_ERP_ArtigosReferencias] AS
SELECT strCodArtigo, strCodReferencia, strCodGrelhaHor, strCodGrelhaHorLin, strCodGrelhaVer, strCodGrelhaVerLin
FROM Emp_CYDARO.dbo.Tbl_Gce_ArtigosReferencias
GO

CREATE VIEW [dbo].[View_ERP_Clientes] AS
SELECT intCodigo, strNome, strNumContrib, bitInactivo, strCodCondPag FROM Emp_CYDARO.dbo.Tbl_Clientes
GO

CREATE VIEW [dbo].[View_ListaClientes] AS
SELECT intCodigo, strNome FROM Emp_CYDARO.dbo.Tbl_Clientes WHERE ISNULL(bitInactivo, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaClientesDesenho] AS
SELECT c.intCodigo, c.strNome FROM Emp_CYDARO.dbo.Tbl_Clientes c
WHERE CAST(c.intCodigo AS nvarchar(20)) IN (SELECT d.StrCodCliente FROM T030_DesenhosCab d WHERE ISNULL(d.BitEliminado, 0) = 0)
GO

CREATE VIEW [dbo].[View_Clientes] AS
SELECT CAST(intCodigo AS nvarchar(20)) AS ClienteCodigo, strNome AS ClienteNome FROM Emp_CYDARO.dbo.Tbl_Clientes
GO

CREATE VIEW [dbo].[view_ClientesRecepcao] AS
SELECT CAST(intCodigo AS nvarchar(20)) AS StrCodCliente, strNome AS StrNomeCliente
FROM Emp_CYDARO.dbo.Tbl_Clientes WHERE ISNULL(bitInactivo, 0) = 0
GO

CREATE VIEW [dbo].[View_Fornecedores] AS
SELECT CAST(intCodigo AS nvarchar(20)) AS Codigo, strNome AS NomeExt, strMorada1 AS Morada1, strMorada2 AS Morada2,
       strLocalidade AS Localidade, strTelefone AS Telefone, strFax AS Fax, strObs AS Obs, strEmail AS Email,
       strCodArmazem AS Armazem, CA_ProdExt AS ProdExt
FROM Emp_CYDARO.dbo.Tbl_Fornecedores
GO

CREATE VIEW [dbo].[View_ERP_CondicoesPagamento] AS
SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_CondPagamento
GO

CREATE VIEW [dbo].[View_ERP_EstadosDocumento] AS
SELECT strCodigo AS [Código], strDescricao AS [Descrição], bitInactivo AS Inativo FROM Emp_CYDARO.dbo.Tbl_Estados_Documento
GO

CREATE VIEW [dbo].[View_ERP_Exercicios] AS
SELECT strCodigo, dtmInicio, dtmFim FROM Emp_CYDARO.dbo.Tbl_Exercicios
GO

CREATE VIEW [dbo].[View_ListaExercicios] AS
SELECT strCodigo FROM Emp_CYDARO.dbo.Tbl_Exercicios
GO

CREATE VIEW [dbo].[View_ERP_Meios_Expedicao] AS
SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Meios_Expedicao
GO

CREATE VIEW [dbo].[View_ERP_Moedas] AS
SELECT strAbreviatura, strNome FROM Emp_CYDARO.dbo.Tbl_Moedas
GO

CREATE VIEW [dbo].[View_ERP_Seccoes] AS
SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Seccoes
GO

CREATE VIEW [dbo].[View_ERP_TiposDocumentos] AS
SELECT strAbreviatura, strDescricao, bitDispCompras, bitDispVendas, bitDispStocks, bitDispLiquidacoes, bitDispOrcamentos,
       bitDispEncomendas, intTpEntidade, intTpDocSAFT, strCodCondPag
FROM Emp_CYDARO.dbo.Tbl_Tipos_Documentos
GO

-- Grid lines (intTipo 1 = sizes, 2 = colours)
CREATE VIEW [dbo].[View_Grelha_Tamanho] AS
SELECT l.strCodGrelha, l.strCodigo, l.strDescricao
FROM Emp_CYDARO.dbo.Tbl_Gce_GrelhasLinhas l
JOIN Emp_CYDARO.dbo.Tbl_Gce_Grelhas g ON g.strCodigo = l.strCodGrelha
WHERE g.intTipo = 1
GO

CREATE VIEW [dbo].[View_Grelhas_tamanhos_EticaData] AS
SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Gce_Grelhas WHERE intTipo = 1
GO

CREATE VIEW [dbo].[View_Grelhas_Cores_EticaData] AS
SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Gce_Grelhas WHERE intTipo = 2
GO

-- Open customer orders (ENCCL) of the ERP and their lines
CREATE VIEW [dbo].[View_ListaENCCLAbertas] AS
SELECT c.strNumero, c.strNumRequisicao, CAST(c.intCodEntidade AS nvarchar(20)) AS CodCliente, c.strCodExercicio,
       SUM(ISNULL(l.fltQuantidade, 0) - ISNULL(l.fltQuantidadeSatisfeita, 0)) AS fltQtdAberta
FROM Emp_CYDARO.dbo.Mov_Encomenda_Cab c
JOIN Emp_CYDARO.dbo.Mov_Encomenda_Lin l ON l.strCodSeccao = c.strCodSeccao AND l.strAbrevTpDoc = c.strAbrevTpDoc
     AND l.strCodExercicio = c.strCodExercicio AND l.intNumero = c.intNumero
WHERE c.strAbrevTpDoc = 'ENCCL' AND ISNULL(c.bitAnulado, 0) = 0
GROUP BY c.strNumero, c.strNumRequisicao, c.intCodEntidade, c.strCodExercicio
GO

CREATE VIEW [dbo].[View_ListaArtigosEncomenda_ArtigosBeTrace] AS
SELECT c.strCodExercicio, c.strNumero, a.StrCodigo AS StrCodArtigo, a.StrDescricao
FROM Emp_CYDARO.dbo.Mov_Encomenda_Cab c
JOIN Emp_CYDARO.dbo.Mov_Encomenda_Lin l ON l.strCodSeccao = c.strCodSeccao AND l.strAbrevTpDoc = c.strAbrevTpDoc
     AND l.strCodExercicio = c.strCodExercicio AND l.intNumero = c.intNumero
JOIN T01_Artigos a ON a.StrCodigo = l.strCodArtigo
WHERE c.strAbrevTpDoc = 'ENCCL' AND ISNULL(c.bitAnulado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaPecas_ArtigoEncomenda] AS
SELECT c.strNumero, a.StrCodigo AS StrCodArtigo, s.StrCodArtigoFilho AS CodPeca, s.StrCodTipoPeca AS StrCodTpPeca,
       s.StrCodCor, a.strTipo AS StrTipoArtigo
FROM Emp_CYDARO.dbo.Mov_Encomenda_Cab c
JOIN Emp_CYDARO.dbo.Mov_Encomenda_Lin l ON l.strCodSeccao = c.strCodSeccao AND l.strAbrevTpDoc = c.strAbrevTpDoc
     AND l.strCodExercicio = c.strCodExercicio AND l.intNumero = c.intNumero
JOIN T01_Artigos a ON a.StrCodigo = l.strCodArtigo
JOIN T02_SubArtigos s ON s.StrCodArtigoPai = a.StrCodigo
WHERE c.strAbrevTpDoc = 'ENCCL'
GO

CREATE VIEW [dbo].[View_ListaTamanhos_ArtigoEncomenda] AS
SELECT c.strNumero, t.StrCodArtigo, t.StrCodSubArtigo, t.StrCodTamanho, t.fltPesoReferencia AS FltPesoReferencia,
       CASE WHEN LEN(t.StrCodSubArtigo) > 3 THEN LEFT(t.StrCodSubArtigo, LEN(t.StrCodSubArtigo) - 3) ELSE t.StrCodSubArtigo END AS CodPeca
FROM Emp_CYDARO.dbo.Mov_Encomenda_Cab c
JOIN Emp_CYDARO.dbo.Mov_Encomenda_Lin l ON l.strCodSeccao = c.strCodSeccao AND l.strAbrevTpDoc = c.strAbrevTpDoc
     AND l.strCodExercicio = c.strCodExercicio AND l.intNumero = c.intNumero
JOIN T99_0204_SubArtTam t ON t.StrCodArtigo = l.strCodArtigo
WHERE c.strAbrevTpDoc = 'ENCCL' AND ISNULL(t.BitEliminado, 0) = 0
GO

-- SSCC / production (Mov_SSCC_Cab, Mov_Producao)

-- Every SSCC with the quantity, warehouse and state the movements write (M01_SSCC_Cab); the location of a
-- stock pallet is kept in its row in Mov_SSCC_Cab
CREATE VIEW [dbo].[USR_RST3_VIEW_SSCCs] AS
SELECT m.strIA_00_SSCC, m.strIA_10_Lote, m.strArtigoCodigo, m.strCodArmazem, s.strLocalizacao AS strCodLocalizacao,
       m.fltQtdActual, m.dtmDataRegisto, ISNULL(m.bitEliminado, 0) AS bitEliminado,
       CAST(CASE WHEN ISNULL(m.bitEliminado, 0) = 0 AND m.fltQtdActual > 0 THEN 1 ELSE 0 END AS bit) AS bitStock,
       1 AS intMultiplicacao
FROM M01_SSCC_Cab m
LEFT JOIN Mov_SSCC_Cab s ON s.strIA_00_SSCC = m.strIA_00_SSCC
GO

CREATE VIEW [dbo].[USR_RST3_VIEW_Maquina_Artigos] AS
SELECT m.strCodigo AS Maquina, s.strArtigoCodigo AS Artigo, s.strIA_00_SSCC AS SSCC, s.fltQtdActual AS Stock, s.dtmDataRegisto AS DataRegisto
FROM Mov_SSCC_Cab s
JOIN Tbl_Maquinas m ON m.strArmazem = s.strCodArmazem
WHERE ISNULL(s.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[USR_RST3_VIEW_Producao] AS
SELECT strSSCC, SUM(ISNULL(fltQtdProd, 0)) AS QtdProd, SUM(ISNULL(fltQtdQuebra, 0)) AS QtdQuebra
FROM Mov_Producao
GROUP BY strSSCC
GO

CREATE VIEW [dbo].[USR_RST3_VIEW_OrdensFabrico_Producao] AS
SELECT o.strNumero, o.strCodArtigo AS strArtigo, a.strDescricao AS strDescricaoArtigo, o.fltQtd AS QtdPrevista,
       (SELECT SUM(p.fltQtdProd) FROM Mov_SSCC_Cab s JOIN Mov_Producao p ON p.strSSCC = s.strIA_00_SSCC
        WHERE s.strHashOrdem = o.strHash AND ISNULL(s.bitEliminado, 0) = 0) AS QtdProduzida
FROM Mov_OrdensFabrico_Cab o
LEFT JOIN Emp_CYDARO.dbo.Tbl_Gce_Artigos a ON a.strCodigo = o.strCodArtigo
GO

CREATE VIEW [dbo].[USR_RST3_VIEW_OrdensMontagem_Producao] AS
SELECT o.strNumero, o.strCodArtigo, a.strDescricao AS strNomeArtigo, o.fltQtdProduzir AS QtdPrevista,
       (SELECT SUM(p.fltQtdProd) FROM Mov_SSCC_Cab s JOIN Mov_Producao p ON p.strSSCC = s.strIA_00_SSCC
        WHERE s.strHashOrdem = o.strHash AND ISNULL(s.bitEliminado, 0) = 0) AS QtdProduzida
FROM Mov_OrdensMontagem_Cab o
LEFT JOIN Emp_CYDARO.dbo.Tbl_Gce_Artigos a ON a.strCodigo = o.strCodArtigo
GO

CREATE VIEW [dbo].[USR_RST3_VIEW_Producao_ConsumosOF] AS
SELECT o.strCodEmp, o.strTipoDoc, o.strAno, o.intNumero, l.strCodArtigo AS CodComponente, l.strDescArtigo AS DescComponente,
       l.fltQtd AS Qtd,
       (SELECT SUM(s.fltQtdActual) FROM Mov_SSCC_Cab s WHERE s.strArtigoCodigo = l.strCodArtigo AND ISNULL(s.bitEliminado, 0) = 0) AS QtdParaProducao
FROM Mov_OrdensFabrico_Cab o
JOIN Mov_OrdensFabrico_Lin l ON l.strHashCab = o.strHash
GO

CREATE VIEW [dbo].[USR_RST3_VIEW_Producao_ConsumosOM] AS
SELECT o.strCodEmp, o.strTipoDoc, o.strAno, o.intNumero, l.strCodArtigo AS CodComponente, l.strDescArtigo AS DescComponente,
       l.fltQtd AS QtdTotal,
       (SELECT SUM(s.fltQtdActual) FROM Mov_SSCC_Cab s WHERE s.strArtigoCodigo = l.strCodArtigo AND ISNULL(s.bitEliminado, 0) = 0) AS QtdParaProducao
FROM Mov_OrdensMontagem_Cab o
JOIN Mov_OrdensMontagem_Arvore l ON l.strHashCab = o.strHash
GO

-- Customer orders, production sheets, expeditions to and receptions from confection

CREATE VIEW [dbo].[View_Artigos_Encomenda_Detalhado] AS
SELECT m.strCodArtigo AS CodArtigo, l.strDescArtigo AS DescArtigo, m.fltQtd AS QtdArtigo,
       (SELECT SUM(ol.fltQtd) FROM Mov_OrdemProducao_Lin ol JOIN Mov_OrdemProducao_Cab oc ON oc.strHash = ol.strHashCab
        WHERE oc.strHashCabEnc = c.strHash AND ol.strCodArtigo = m.strCodArtigo AND ol.strCodJogador = m.strCodJogador
          AND ol.strCodTamanho = m.strCodTamanho AND ol.strCodCor = m.strCodCor AND ISNULL(ol.bitEliminado, 0) = 0) AS QtdAlocada,
       m.strNomeJogador AS NomeJogador, m.strNumJogador AS NumJogador, m.strCodJogador AS CodJogador,
       m.strCodEquipamento AS CodEquipamento, e.strDescricao AS DescricaoEquipamento, m.bitJogadorGR AS GR,
       m.strCodModelo AS CodModelo, m.strCodCor AS CodCor, m.strDescCor, m.strCodTamanho, m.strDescTamanho,
       c.intNumero AS NumEncomenda, c.strTipoDoc AS TipoDocEnc, c.strSeccao AS SeccaoEnc, c.strExercicio AS ExercicioEnc,
       c.strObs AS ObsEnc, c.strCodCliente AS CodClienteEnc, c.strNomeCliente AS NomeClienteEnc, c.dtmDataRegisto,
       c.strHash AS HashCabEnc
FROM Mov_Encomenda_Modelos m
JOIN Mov_Encomenda_Cab c ON c.strHash = m.strHashCab
LEFT JOIN Mov_Encomenda_Lin l ON l.strHashCab = m.strHashCab AND l.intLinha = m.intLinha
LEFT JOIN Tbl_Equipamento e ON e.strCodigo = m.strCodEquipamento
GO

CREATE VIEW [dbo].[VIEW_EncomendaCliente_Lin] AS
SELECT c.strCodCliente, c.strNomeCliente, l.strSeccao, l.strExercicio, l.strTipoDoc, l.intNumero, l.intLinha, l.strHashCab,
       l.intPosicao, l.intTipoLinha, l.strCodArtigo, l.strDescArtigo, l.fltQtd, l.strUnidade, l.fltPreco, l.fltDesconto,
       l.strIVA, l.fltIVA, l.fltTotalDesconto, l.fltTotalLinha
FROM Mov_Encomenda_Lin l
JOIN Mov_Encomenda_Cab c ON c.strHash = l.strHashCab
GO

CREATE VIEW [dbo].[VIEW_Report_EncomendasCliente_Cab] AS
SELECT intId, strSeccao, strExercicio, strTipoDoc, intNumero, strHash, dtmData, bitAnulado, strCodCliente, strNomeCliente,
       strNumExterno, fltDesconto, strCodPag, strCodMoeda, strObs, strEstado, dtmEstado, strEstadoObs, fltTotalDesconto, fltTotal,
       strERP_Seccao, strERP_Exercicio, strERP_TipoDoc, intERP_Numero, strERP_Numero, bitConcluida, dtmDataConcluida
FROM Mov_Encomenda_Cab
GO

CREATE VIEW [dbo].[View_Ordem_Producao] AS
SELECT c.strNumero, c.strHash, c.intNumCabEnc, c.strHashCabEnc, c.bitCompleto, l.bitEliminado, l.strHashLin AS HashLin,
       l.strCodArtigo AS CodArtigo, l.strDescArtigo AS DescArtigo, l.strCodEquipamento AS Codequipamento,
       l.strDescEquipamento AS DescEquipamento, j.strNomeCamisola AS NomeCamisola, l.strCodJogador AS CodJogador,
       l.strNomeJogador AS NomeJogador, l.strNumJogador, l.fltQtd AS Qtd, l.fltQtdProduzida AS QtdProduzida,
       l.strCodModelo AS CodModelo, l.strCodtamanho, l.strDescTamanho, l.strCodCor, l.strDescCor,
       e.strSeccao, e.strExercicio, e.strTipoDoc
FROM Mov_OrdemProducao_Cab c
JOIN Mov_OrdemProducao_Lin l ON l.strHashCab = c.strHash
LEFT JOIN Mov_Encomenda_Cab e ON e.strHash = c.strHashCabEnc
LEFT JOIN Tbl_Jogador j ON j.strCodigo = l.strCodJogador
GO

CREATE VIEW [dbo].[View_Ordem_Producao_Para_Filtrar] AS
SELECT c.strNumero, c.intNumCabEnc, c.strNomeCliente, c.dtmDataRegisto, e.strSeccao, e.strExercicio, e.strTipoDoc, e.intNumero
FROM Mov_OrdemProducao_Cab c
LEFT JOIN Mov_Encomenda_Cab e ON e.strHash = c.strHashCabEnc
GO

CREATE VIEW [dbo].[View_Producao_Seccao] AS
SELECT l.strCodArtigo AS CodArtigoLin, l.strDescArtigo AS DescArtigoLin, l.strCodEquipamento AS CodEquipamentoLin,
       l.strDescEquipamento AS DescEquipamentoLin, j.strNomeCamisola AS NomeCamisola, l.strCodJogador AS CodJogadorLin,
       l.strNomeJogador AS NomeJogadorLin, l.strNumJogador AS NumJogadorLin, l.fltQtd AS QtdLin, l.strNumOfCab AS NumOfCab,
       l.strHashCab AS HashCabLin, l.strHashLin AS HashLin, os.strCodSeccao AS CodSeccao, s.strDescricao AS DescSeccao,
       ps.fltQtdProduzida AS QtdProduzidaSeccao, ps.bitCompleto, ps.dtmDataRegisto, ps.strUserRegisto, ps.dtmDataAlteracao,
       ps.strUserAlteracao, l.bitEliminado, l.strCodModelo, l.strCodCor, l.strDescCor, l.strCodTamanho, l.strDescTamanho
FROM Mov_OrdemProducao_Lin l
JOIN Mov_OrdemProducao_Seccoes os ON os.strNumOf = l.strNumOfCab AND os.strCodArtigo = l.strCodArtigo AND os.strCodJogador = l.strCodJogador
LEFT JOIN Tbl_Seccoes s ON s.strCodigo = os.strCodSeccao
LEFT JOIN Mov_Producao_Seccao ps ON ps.strNumOF = l.strNumOfCab AND ps.strCodArtigo = l.strCodArtigo
     AND ps.strCodSeccao = os.strCodSeccao AND ps.strCodJogador = l.strCodJogador
LEFT JOIN Tbl_Jogador j ON j.strCodigo = l.strCodJogador
GO

CREATE VIEW [dbo].[View_Seccao_Modelo] AS
SELECT ms.strCodModelo AS CodModelo, ms.strCodSeccao AS CodSeccao, s.strDescricao AS DescSeccao, s.intOrdem AS OrdemSeccao
FROM Tbl_Modelo_Seccao ms
JOIN Tbl_Seccoes s ON s.strCodigo = ms.strCodSeccao
GO

CREATE VIEW [dbo].[View_Expedicao_Confecao] AS
SELECT l.strSSCC AS SSCC, s.strCodArmazem AS CodArmazem, l.strCodArtigo AS CodArtigo, a.strDescricao AS DescArtigo,
       l.fltQtd AS QtdInicial, l.strNumExpedicao AS NumExp,
       l.fltQtd - ISNULL((SELECT SUM(r.fltQtdRececionada) FROM Mov_Recessao_Confecao_Lin r WHERE r.strSSCC = l.strSSCC), 0) AS QtdPendente
FROM Mov_Expedicao_Lin l
LEFT JOIN Mov_SSCC_Cab s ON s.strIA_00_SSCC = l.strSSCC
LEFT JOIN Emp_CYDARO.dbo.Tbl_Gce_Artigos a ON a.strCodigo = l.strCodArtigo
WHERE ISNULL(l.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ERP_Expedicao_Confecao_Lin] AS
SELECT l.strNumExpedicao, l.strCodArtigo, a.strDescricao AS strArtigoDescricao, s.strCodArmazem, SUM(l.fltQtd) AS fltQtd
FROM Mov_Expedicao_Lin l
LEFT JOIN Mov_SSCC_Cab s ON s.strIA_00_SSCC = l.strSSCC
LEFT JOIN Emp_CYDARO.dbo.Tbl_Gce_Artigos a ON a.strCodigo = l.strCodArtigo
WHERE ISNULL(l.bitEliminado, 0) = 0
GROUP BY l.strNumExpedicao, l.strCodArtigo, a.strDescricao, s.strCodArmazem
GO

CREATE VIEW [dbo].[View_Expedicao_Confecao_Cliente_Of_NaoRecebido] AS
SELECT DISTINCT o.strCodCliente, o.strNomeCliente, e.strNumeroOf
FROM Mov_Expedicao_Cab e
JOIN Mov_OrdemProducao_Cab o ON o.strNumero = e.strNumeroOf
WHERE ISNULL(e.bitEliminado, 0) = 0 AND ISNULL(e.bitCompleto, 0) = 0
GO

CREATE VIEW [dbo].[View_Expedicao_Confecao_Detalhado] AS
SELECT l.strNumExpedicao AS CodExpedicao, l.strCodArtigo AS CodArtigo, eq.strCodEquipa AS CodEquipa, t.strNome AS NomeEquipa,
       ol.strCodEquipamento AS CodEquipamento, ol.strDescEquipamento AS DescEquipamento, ol.strCodModelo AS CodModelo,
       ol.strDescCor, j.bitGuardaRedes AS GR, l.strCodJogador AS CodJogador, l.strNomeJogador AS NomeJogador,
       l.strSSCC AS SSCC, l.fltQtd AS QtdInicial,
       ISNULL((SELECT SUM(r.fltQtdRececionada) FROM Mov_Recessao_Confecao_Lin r WHERE r.strSSCC = l.strSSCC), 0) AS QtdRececionada,
       l.strTamanho AS Tamanho
FROM Mov_Expedicao_Lin l
JOIN Mov_Expedicao_Cab e ON e.strNumero = l.strNumExpedicao
LEFT JOIN Mov_OrdemProducao_Lin ol ON ol.strNumOfCab = e.strNumeroOf AND ol.strCodArtigo = l.strCodArtigo AND ol.strCodJogador = l.strCodJogador
LEFT JOIN Tbl_Equipamento eq ON eq.strCodigo = ol.strCodEquipamento
LEFT JOIN Tbl_Equipa t ON t.strCodigo = eq.strCodEquipa
LEFT JOIN Tbl_Jogador j ON j.strCodigo = l.strCodJogador
WHERE ISNULL(l.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_Artigos_OF_Rececao_Confecao] AS
SELECT e.strNumeroOf AS numof, l.strNumExpedicao AS NumeroExpedicao, l.strSSCC AS SSCC, l.strCodArtigo AS CodArtigo,
       l.strCodJogador AS CodJogador, l.strNomeJogador AS NomeJogador, j.strNumeroCamisola AS NumJogador, l.strTamanho AS Tamanho,
       f.strCodigo AS CodFamilia, f.strDescricao AS DescFamilia, s.strCodArmazem AS CodArmazemOrigem, s.strLocalizacao AS Localizacao,
       l.fltQtd AS Qtd,
       ISNULL((SELECT SUM(r2.fltQtdRececionada) FROM Mov_Recessao_Confecao_Lin r2 WHERE r2.strSSCC = l.strSSCC), 0) AS QtdRececionada,
       l.fltQtd - ISNULL((SELECT SUM(r3.fltQtdRececionada) FROM Mov_Recessao_Confecao_Lin r3 WHERE r3.strSSCC = l.strSSCC), 0) AS QtdPendente,
       r.strNumDocumento, r.strSSCCRececionado AS SSCCRececionado, r.fltQtdRececionada AS QtdRececionadaSSCCRececionado,
       r.strCodArmazemDestino, r.strCodEstanteDestino, r.strPosicaoDestino
FROM Mov_Expedicao_Lin l
JOIN Mov_Expedicao_Cab e ON e.strNumero = l.strNumExpedicao
LEFT JOIN Mov_Recessao_Confecao_Lin r ON r.strSSCC = l.strSSCC
LEFT JOIN Mov_SSCC_Cab s ON s.strIA_00_SSCC = l.strSSCC
LEFT JOIN Tbl_Jogador j ON j.strCodigo = l.strCodJogador
LEFT JOIN Mov_OrdemProducao_Lin ol ON ol.strNumOfCab = e.strNumeroOf AND ol.strCodArtigo = l.strCodArtigo AND ol.strCodJogador = l.strCodJogador
LEFT JOIN Tbl_Modelo mo ON mo.strCodigo = ol.strCodModelo
LEFT JOIN Tbl_Familia f ON f.strCodigo = mo.strCodFamilia
WHERE ISNULL(l.bitEliminado, 0) = 0 AND ISNULL(e.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ERP_Documento_Rececao_Conf] AS
SELECT strNumDocumento, strSSCC, strCodArmazemDestino, strCodArtigo, strDescArtigo, strNumeroExpedicao, fltQtdRececionada, strERP_Numero
FROM Mov_Recessao_Confecao_Lin
GO

-- Teams, kits, players, families

CREATE VIEW [dbo].[View_Familia_Equipamento] AS
SELECT DISTINCT ef.strCodEquipamento, f.strCodigo, f.strDescricao
FROM Tbl_Equipamento_Familia ef
JOIN Tbl_Familia f ON f.strCodigo = ef.strCodFamilia
WHERE ISNULL(ef.bitInativo, 0) = 0
GO

CREATE VIEW [dbo].[View_Equipa_Familia] AS
SELECT DISTINCT e.strCodEquipa AS CodEquipa, f.strCodigo AS CodFamilia, f.strDescricao AS DescFamilia
FROM Tbl_Equipamento e
JOIN Tbl_Equipamento_Familia ef ON ef.strCodEquipamento = e.strCodigo
JOIN Tbl_Familia f ON f.strCodigo = ef.strCodFamilia
WHERE ISNULL(e.bitInativo, 0) = 0 AND ISNULL(ef.bitInativo, 0) = 0
GO

CREATE VIEW [dbo].[View_Equipa_Tamanhos] AS
SELECT e.strCodigo AS CodEquipamento, j.strCodigo AS CodJogador, j.strNome AS NomeJogador, j.strNumeroCamisola AS NumCamisola,
       j.strNomeCamisola AS NomeCamisola, j.bitGuardaRedes AS GR, f.strCodigo AS CodFamilia, f.strDescricao AS DescFamilia,
       ef.strCodModelo AS CodModelo, mo.strDescricao AS DescModelo, jt.strTamanho AS CodTamanho, jt.strTamanhoDescricao AS DescTamanho,
       ef.strCodigoCor AS CodCor, ef.strDescricaoCor AS DescCor
FROM Tbl_Equipamento e
JOIN Tbl_Jogador j ON j.strCodEquipa = e.strCodEquipa
JOIN Tbl_Equipamento_Familia ef ON ef.strCodEquipamento = e.strCodigo AND ef.bitGuardaRedes = j.bitGuardaRedes
JOIN Tbl_Familia f ON f.strCodigo = ef.strCodFamilia
LEFT JOIN Tbl_Modelo mo ON mo.strCodigo = ef.strCodModelo
LEFT JOIN Tbl_Jogador_Tamanho jt ON jt.strCodJogador = j.strCodigo AND jt.strCodFamilia = ef.strCodFamilia
WHERE ISNULL(j.bitInativo, 0) = 0 AND ISNULL(ef.bitInativo, 0) = 0
GO

CREATE VIEW [dbo].[View_Jogador_Tamanhos] AS
SELECT DISTINCT j.strCodigo AS CodJogador, j.strCodEquipa AS CodEquipa, f.strCodigo AS CodFamilia, f.strDescricao AS DescFamilia,
       jt.strTamanho AS CodTamanho, jt.strTamanhoDescricao AS DescTamanho
FROM Tbl_Jogador j
JOIN Tbl_Equipamento e ON e.strCodEquipa = j.strCodEquipa
JOIN Tbl_Equipamento_Familia ef ON ef.strCodEquipamento = e.strCodigo
JOIN Tbl_Familia f ON f.strCodigo = ef.strCodFamilia
LEFT JOIN Tbl_Jogador_Tamanho jt ON jt.strCodJogador = j.strCodigo AND jt.strCodFamilia = f.strCodigo
GO

-- Packing

CREATE VIEW [dbo].[View_Packing_Clientes_Encomenda_Equipamento] AS
SELECT DISTINCT c.strCodCliente AS CodCliente, c.strNomeCliente AS NomeCliente, c.strERP_Numero AS ERPNumeroEnc,
       m.strCodEquipa AS CodEquipa, t.strNome AS NomeEquipa, m.strCodEquipamento AS CodEquipamento, e.strDescricao AS NomeEquipamento
FROM Mov_Encomenda_Cab c
JOIN Mov_Encomenda_Modelos m ON m.strHashCab = c.strHash
LEFT JOIN Tbl_Equipa t ON t.strCodigo = m.strCodEquipa
LEFT JOIN Tbl_Equipamento e ON e.strCodigo = m.strCodEquipamento
WHERE ISNULL(c.bitAnulado, 0) = 0
GO

CREATE VIEW [dbo].[View_Packing_Artigos] AS
SELECT c.strCodCliente, c.strERP_Numero, m.strCodEquipa, m.strCodEquipamento, m.intIdEquipamento,
       m.strCodJogador AS CodJogador, m.strNomeJogador AS NomeJogador, f.strCodigo AS CodFamilia, f.strDescricao AS DescricaoFamilia,
       m.strCodModelo AS CodModelo, m.strDescModelo AS DescModelo, m.strCodTamanho AS CodTamanho, m.strDescTamanho AS DescTamanho,
       r.fltQtdRececionada AS QtdRececionada, r.strSSCCRececionado AS SSCC
FROM Mov_Recessao_Confecao_Lin r
JOIN Mov_Expedicao_Lin xl ON xl.strSSCC = r.strSSCC
JOIN Mov_Expedicao_Cab xc ON xc.strNumero = xl.strNumExpedicao
JOIN Mov_OrdemProducao_Cab oc ON oc.strNumero = xc.strNumeroOf
JOIN Mov_Encomenda_Cab c ON c.strHash = oc.strHashCabEnc
JOIN Mov_Encomenda_Modelos m ON m.strHashCab = c.strHash AND m.strCodArtigo = r.strCodArtigo AND m.strCodJogador = r.strCodJogador
LEFT JOIN Tbl_Modelo mo ON mo.strCodigo = m.strCodModelo
LEFT JOIN Tbl_Familia f ON f.strCodigo = mo.strCodFamilia
GO

CREATE VIEW [dbo].[View_Packing_Imprimir] AS
SELECT strSSCCMisto AS SSCC, strCodFamilia, strDescFamilia, strCodTamanho, strDescTamanho, strCodJogador, strNomeJogador
FROM Mov_Packing_Lin
GO

CREATE VIEW [dbo].[View_Lista_Info_SSCC_Lin] AS
SELECT l.strSSCC AS strIA_00_SSCC, l.strCodArtigo AS strArtigoCodigo, l.strDescArtigo AS strArtigoDescricao,
       l.strCodTamanho AS StrTamanho, mo.strDescricao AS strDescModelo
FROM Mov_OrdemProducao_Lin l
LEFT JOIN Tbl_Modelo mo ON mo.strCodigo = l.strCodModelo
WHERE l.strSSCC IS NOT NULL
GO

-- Purchases import

CREATE VIEW [dbo].[View_CodigosBarras] AS
SELECT strCodArtigo AS strCodigoArtigo, strCodBarras, strReferenciaFornecedor AS strCodBarrasAlternativo
FROM Tbl_Artigos
WHERE ISNULL(BitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_Perfil_Campos] AS
SELECT l.strGuidPerfil, l.intOrdem, l.strNomeCampo, c.strNomeVariavel, c.strObjecto
FROM Tbl_Perfis_Lin l
JOIN Tbl_Campos c ON c.strNomeCampo = l.strNomeCampo
WHERE ISNULL(l.bitEliminado, 0) = 0
GO

-- Print floor: articles, pieces, designs, versions, layers, frames, inks (M01_SSCC_Cab)

CREATE VIEW [dbo].[View_RecepcaoArtigos] AS
SELECT StrCodigo, StrDescricao, StrCodCliente FROM T01_Artigos WHERE ISNULL(BitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_RecepcaoPecas_V3] AS
SELECT t.StrCodArtigo AS Artigo, t.StrCodSubArtigo AS Peca, t.StrCodTamanho, t.StrCodTpPeca, d.StrCodCor, a.StrDescricao
FROM T99_0204_SubArtTam t
LEFT JOIN T01_Artigos a ON a.StrCodigo = t.StrCodArtigo
LEFT JOIN T03_Desenhos d ON d.StrCodDesenho = t.StrCodDesenho AND d.StrCodArtigoCliente = t.StrCodArtigoCliente
WHERE ISNULL(t.BitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListagemVariantes] AS
SELECT t.StrCodArtigo, t.StrCodSubArtigo, t.StrCodDesenho, t.StrCodTamanho, t.StrCodTpPeca, d.StrCodCor,
       d.StrDescricaoDesenho, d.FltAltura, d.FltLargura
FROM T99_0204_SubArtTam t
LEFT JOIN T03_Desenhos d ON d.StrCodDesenho = t.StrCodDesenho AND d.StrCodArtigoCliente = t.StrCodArtigoCliente
WHERE ISNULL(t.BitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaDesenhos] AS
SELECT IntId, StrCodDesenho, StrCodCliente, StrCodArtigoCliente, IntIdArtigoCliente, StrCodCor, StrDescricaoDesenho, StrObs,
       FltTempEstufa, IntVelocidadeEstufa, IntQtdPecasHora, FltAltura, FltLargura, StrReferenciaERP
FROM T03_Desenhos
GO

CREATE VIEW [dbo].[View_ListaDesenhos_Artigo] AS
SELECT d.StrCodDesenho, d.StrCodCliente, d.StrCodArtigoCliente, d.IntIdArtigoCliente, d.StrCodCor, d.StrDescricaoDesenho, d.StrObs,
       d.FltTempEstufa, d.IntVelocidadeEstufa, d.IntQtdPecasHora, t.StrCodArtigo
FROM T03_Desenhos d
LEFT JOIN T99_0204_SubArtTam t ON t.StrCodDesenho = d.StrCodDesenho AND t.StrCodArtigoCliente = d.StrCodArtigoCliente
GO

CREATE VIEW [dbo].[View_ImprimeFormularioPecas] AS
SELECT d.StrCodCliente, c.strNome AS ClienteNome, d.StrCodDesenho, d.StrCodArtigoCliente, d.StrDescricaoDesenho,
       d.FltLargura, d.FltAltura, d.StrReferenciaERP, d.StrObs
FROM T03_Desenhos d
LEFT JOIN Emp_CYDARO.dbo.Tbl_Clientes c ON CAST(c.intCodigo AS nvarchar(20)) = d.StrCodCliente
GO

CREATE VIEW [dbo].[View_ListaDesenhosAtivos] AS
SELECT d.IntIdDesenho, d.StrCodDesenho, d.StrCodCliente, d.StrDescricaoDesenho, d.StrObs, d.BitFechado, d.bitAmostra,
       d.FltPercentagem, d.StrDesenhoPai, d.StrCodCaderno,
       ISNULL((SELECT MAX(p.IntIdDesenho) FROM T030_DesenhosCab p WHERE p.StrCodDesenho = d.StrDesenhoPai AND p.StrCodDesenho <> d.StrCodDesenho), 0) AS IntDesenhoOrigem
FROM T030_DesenhosCab d
WHERE ISNULL(d.BitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaDesenhosRececao] AS
SELECT StrCodCliente, StrCodDesenho, StrLocalizacaoEstampado,
       CAST(CASE WHEN ISNULL(BitEliminado, 0) = 0 THEN 1 ELSE 0 END AS bit) AS BitAtivo,
       CAST(ISNULL(BitEliminado, 0) AS bit) AS BitEliminado
FROM T030_DesenhosCab
GO

CREATE VIEW [dbo].[View_ListaVersoes] AS
SELECT IntIdVersao, IntIdDesenho, IntNumVersao, StrDescritivoVersao, BitVersaoAprovada, BitVersaoEncomendada, BitVersaoFinalizada,
       FltAltura, FltLargura
FROM T031_DesenhosVersoes
GO

CREATE VIEW [dbo].[View_ListaVersoesDesenho] AS
SELECT v.IntIdVersao, v.IntIdDesenho, d.StrCodDesenho, v.ChrTipo, v.IntNumVersao, v.StrDescritivoVersao, v.StrObsVersao,
       v.BitVersaoAprovada, v.BitVersaoEncomendada, v.BitVersaoFinalizada
FROM T031_DesenhosVersoes v
JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho
GO

CREATE VIEW [dbo].[View_ListaVersoesDesenhoEncomendado] AS
SELECT IntIdVersao, IntIdDesenho, ChrTipo, IntNumVersao
FROM T031_DesenhosVersoes
WHERE BitVersaoEncomendada = 1
GO

CREATE VIEW [dbo].[View_ListaTotalCamadasPorVersao] AS
SELECT v.IntIdDesenho, d.StrCodDesenho, v.IntIdVersao, v.IntNumVersao,
       (SELECT COUNT(*) FROM T032_DesenhosProcesso p WHERE p.IntIdVersao = v.IntIdVersao AND p.BitEliminado IS NULL) AS QtdCamadas
FROM T031_DesenhosVersoes v
JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho
GO

CREATE VIEW [dbo].[View_ListaProcessosVersoes] AS
SELECT p.IntIdProcesso, p.IntIdVersao, p.IntNumOrdem, p.StrCamada, p.BitEliminado, p.IntTpRegua, c.StrWebCode
FROM T032_DesenhosProcesso p
LEFT JOIN T000_CoresPantone c ON c.StrCodigoPantone = p.StrPantone
GO

CREATE VIEW [dbo].[View_ListaProcessos] AS
SELECT p.IntIdProcesso, p.IntIdVersao, p.IntNumOrdem, p.StrCamada, p.IntIdTpQuadro, tq.StrCodTpQuadro, tq.StrDescTpQuadro,
       p.FltAlturaQuadro, p.FltLarguraQuadro, p.StrObsQuadro, p.StrUserCamada, p.IntIdFormula, p.BitVersaoDuplicada,
       p.StrUserAlteracaoQuadro, p.BitCamadaDuplicadaGravura, p.StrAngulo, p.IntNumLinhas, p.IntQtdRecladas, p.StrNumEti,
       r.StrCodTpRegua, d.StrObs AS StrObsDesenho, v.StrObsVersao, f.StrSSCC, f.StrCodArtigo AS strArtigoCodigo
FROM T032_DesenhosProcesso p
LEFT JOIN T031_DesenhosVersoes v ON v.IntIdVersao = p.IntIdVersao
LEFT JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho
LEFT JOIN T033_TiposQuadros tq ON tq.IntIdTpQuadro = p.IntIdTpQuadro
LEFT JOIN T037_TiposRegua r ON r.IntTpRegua = p.IntTpRegua
LEFT JOIN T034_TintasFormulas f ON f.IntIdFormula = p.IntIdFormula
GO

CREATE VIEW [dbo].[View_ListaCodigoFormula] AS
SELECT IntIdFormula, StrCodArtigo AS strArtigoCodigo, StrSSCC
FROM T034_TintasFormulas
WHERE ISNULL(BitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaCountFormulasPorDesenho] AS
SELECT d.StrCodDesenho, COUNT(p.IntIdFormula) AS CountFormulas
FROM T030_DesenhosCab d
JOIN T031_DesenhosVersoes v ON v.IntIdDesenho = d.IntIdDesenho
JOIN T032_DesenhosProcesso p ON p.IntIdVersao = v.IntIdVersao
WHERE p.BitEliminado IS NULL
GROUP BY d.StrCodDesenho
GO

CREATE VIEW [dbo].[View_ListaBaldes_CarregaDados] AS
SELECT f.StrSSCC, d.StrCodCliente, c.strNome, d.IntIdDesenho, d.StrCodDesenho, d.StrDescricaoDesenho, v.IntIdVersao,
       v.ChrTipo + CAST(v.IntNumVersao AS nvarchar(10)) AS StrCodVersao, v.StrObsVersao, p.IntIdProcesso, p.StrCamada, f.IntIdFormula
FROM T034_TintasFormulas f
JOIN T032_DesenhosProcesso p ON p.IntIdFormula = f.IntIdFormula
JOIN T031_DesenhosVersoes v ON v.IntIdVersao = p.IntIdVersao
JOIN T030_DesenhosCab d ON d.IntIdDesenho = v.IntIdDesenho
LEFT JOIN Emp_CYDARO.dbo.Tbl_Clientes c ON CAST(c.intCodigo AS nvarchar(20)) = d.StrCodCliente
WHERE ISNULL(f.BitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaFormulaComponentes_Percentagem] AS
SELECT f.IntIdFormula, p.IntIdProcesso, l.strM2004CodArtigo, l.strM2004Lote, l.fltM2004Quantidade AS FltQtd,
       (SELECT SUM(l2.fltM2004Quantidade) FROM M02_SSCC_Lin l2 WHERE l2.strM2003SSCCCab = f.StrSSCC AND ISNULL(l2.bitM2004Eliminado, 0) = 0) AS FltQtdTotal,
       o.strCodArmazem AS StrCodArmazem
FROM T034_TintasFormulas f
JOIN M02_SSCC_Lin l ON l.strM2003SSCCCab = f.StrSSCC
LEFT JOIN T032_DesenhosProcesso p ON p.IntIdFormula = f.IntIdFormula
LEFT JOIN M01_SSCC_Cab o ON o.strIA_00_SSCC = l.strM2004SSCCOrigem
WHERE ISNULL(l.bitM2004Eliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaFormulaComponentesConsumo] AS
SELECT f.IntIdFormula, l.strM2004SSCCOrigem AS SSCCOrigem, l.strM2004Lote AS Lote, l.strM2004CodArtigo AS Artigo,
       o.strArtigoDescricao AS Descricao, l.fltM2004Quantidade AS Qtd
FROM T034_TintasFormulas f
JOIN M02_SSCC_Lin l ON l.strM2003SSCCCab = f.StrSSCC
LEFT JOIN M01_SSCC_Cab o ON o.strIA_00_SSCC = l.strM2004SSCCOrigem
WHERE ISNULL(l.bitM2004Eliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaConsumosProducao] AS
SELECT l.strM2003SSCCCab, l.strM2004SSCCOrigem, l.strM2004Lote, l.strM2004CodArtigo, l.fltM2004Quantidade, o.strArtigoDescricao AS strDescricao
FROM M02_SSCC_Lin l
LEFT JOIN M01_SSCC_Cab o ON o.strIA_00_SSCC = l.strM2004SSCCOrigem
WHERE ISNULL(l.bitM2004Eliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaTintasProduzidas_Lin] AS
SELECT l.strM2003SSCCCab, l.strM2004CodArtigo, l.strM2004Lote, l.fltM2004Quantidade AS FltQtd, o.strCodArmazem, l.strM2004User
FROM M02_SSCC_Lin l
LEFT JOIN M01_SSCC_Cab o ON o.strIA_00_SSCC = l.strM2004SSCCOrigem
WHERE ISNULL(l.bitM2004Eliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaCadernosEncargos_Risco] AS
SELECT StrCodCadernoEncargos AS strCodigo, StrDescricao AS StrDescicao, BitAlertaRisco AS AlertaRisco, BitImpedeRisco AS ImpedeRisco
FROM T18_Marcas_CadernosEncargos
GO

CREATE VIEW [dbo].[View_ListaMaquinas] AS
SELECT StrCodMaquina, StrDescricao, IntQtdCamadas FROM T07_Maquinas
GO

-- Stock of SSCCs of the print floor (M01_SSCC_Cab)

CREATE VIEW [dbo].[View_ListaSSCCEmStockMP] AS
SELECT strIA_00_SSCC, strArtigoCodigo, strIA_01_GTIN, strArtigoDescricao, strIA_10_Lote, fltQtdActual, fltPeso, dtmInicioProducao, strCodArmazem
FROM M01_SSCC_Cab
WHERE ISNULL(bitEliminado, 0) = 0 AND fltQtdActual > 0
GO

CREATE VIEW [dbo].[View_ListaSSCCEmStockTMP] AS
SELECT strIA_00_SSCC, strCodArmazem, strArtigoCodigo, strArtigoDescricao, strIA_10_Lote, fltQtdActual
FROM M01_SSCC_Cab
WHERE ISNULL(bitEliminado, 0) = 0 AND fltQtdActual > 0
GO

CREATE VIEW [dbo].[View_ListaSSCCEmStockTMP_VA] AS
SELECT s.intIdCabSSCC, s.strIA_00_SSCC, s.strCodArmazem, s.strArtigoCodigo, s.strArtigoDescricao, s.strIA_10_Lote, s.fltQtdActual,
       s.dtmDataTransArm, a.CA_Validade, a.strObs AS StrObsArtigo
FROM M01_SSCC_Cab s
LEFT JOIN Emp_CYDARO.dbo.Tbl_Gce_Artigos a ON a.strCodigo = s.strArtigoCodigo
WHERE ISNULL(s.bitEliminado, 0) = 0 AND s.fltQtdActual > 0
GO

CREATE VIEW [dbo].[View_ListaSSCCEmStockTMP_ValidadeAbertura] AS
SELECT s.strIA_00_SSCC, s.strCodArmazem, s.strArtigoCodigo, s.strArtigoDescricao, s.strIA_10_Lote, s.fltQtdActual,
       s.dtmDataTransArm, a.CA_Validade
FROM M01_SSCC_Cab s
LEFT JOIN Emp_CYDARO.dbo.Tbl_Gce_Artigos a ON a.strCodigo = s.strArtigoCodigo
WHERE ISNULL(s.bitEliminado, 0) = 0 AND s.fltQtdActual > 0
GO

CREATE VIEW [dbo].[View_ConferenciaSSCCvsCliente] AS
SELECT s.strIA_00_SSCC, a.StrCodCliente, a.StrNomeCliente
FROM M01_SSCC_Cab s
JOIN T01_Artigos a ON a.StrCodigo = s.strArtigoCodigo
GO

CREATE VIEW [dbo].[View_DesenhosEmProducao_SSCC] AS
SELECT mp.StrSSCC AS strIA_00_SSCC, m.StrCodMaquina, m.StrCodDesenho
FROM M03_MovimentosProducao mp
JOIN M04_MovimentosMaquina m ON m.IntId = mp.intIdMovimentoMaq
WHERE m.BitConcluida IS NULL
GO

CREATE VIEW [dbo].[View_ListaSSCCEmProducao] AS
SELECT s.strIA_00_SSCC AS sscc, s.strArtigoCodigo AS ArtigoCodigo, s.strArtigoDescricao AS ArtigoDescricao, m.StrCodDesenho AS CodDesenho,
       m.StrCodMaquina AS CodMaquina, s.dtmInicioProducao, s.fltQtdActual, s.strIA_10_Lote AS Lote, s.[StrPeça] AS Peca,
       CAST(s.fltQuantidadeInicial AS int) AS QtdInicial, s.StrTamanho AS Tamanho, d.StrTargetIdades
FROM M01_SSCC_Cab s
JOIN M03_MovimentosProducao mp ON mp.StrSSCC = s.strIA_00_SSCC
JOIN M04_MovimentosMaquina m ON m.IntId = mp.intIdMovimentoMaq
LEFT JOIN T030_DesenhosCab d ON d.StrCodDesenho = m.StrCodDesenho
WHERE s.dtmFimProducao IS NULL AND ISNULL(s.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_ListaLotesPecasPorCarro] AS
SELECT StrCarro AS Carro, COUNT(*) AS Lotes, CAST(SUM(ISNULL(fltQtdActual, 0)) AS int) AS Pecas,
       CAST(SUM(ISNULL(fltQtdNaoConforme, 0)) AS int) AS PecasNC
FROM M01_SSCC_Cab
WHERE ISNULL(bitEliminado, 0) = 0 AND StrCarro IS NOT NULL
GROUP BY StrCarro
GO

CREATE VIEW [dbo].[View_ListaNaoConformidadesSSCC] AS
SELECT n.intId, n.strSSCC, n.intIdMotivo, m.strDescricaoMotivo AS strMotivo, n.intQtdNaoConf, n.intQtdRecuperada,
       ISNULL(m.bitExterno, 0) AS bitExterno, ISNULL(m.bitNaoEstampado, 0) AS bitNaoEstampado
FROM M13_SSCC_QtdNaoConforme n
LEFT JOIN Tbl_MotivosQuebra m ON m.intId = n.intIdMotivo
GO

CREATE VIEW [dbo].[View_DesenhosParaEstampar_V3] AS
SELECT a.StrCodCliente, t.StrCodDesenho, s.fltQuantidadeRecepcionada AS QtdRececionada, s.fltQuantidadeEstampada AS QtdEstampada
FROM M01_SSCC_Cab s
JOIN T99_0204_SubArtTam t ON t.StrCodArtigo = s.strArtigoCodigo AND t.StrCodSubArtigo = s.[StrPeça]
JOIN T01_Artigos a ON a.StrCodigo = s.strArtigoCodigo
WHERE ISNULL(s.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_MovimentosEntradaIntegrar] AS
SELECT l.intIdMovimentoCab, l.strNumEncomenda AS NumEnc, l.intNumLinEncomenda AS NumLin, s.strCodArmazem AS CodArm,
       s.fltQuantidadeInicial AS Qtd, s.strArtigoCodigo AS Artigo, s.strIA_10_Lote AS Lote
FROM M07_MovimentosEntrada_Lin l
JOIN M01_SSCC_Cab s ON s.strIA_00_SSCC = l.strSSCC
WHERE ISNULL(l.bitIntegrado, 0) = 0 AND ISNULL(l.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_MovimentosEntradaIntegrarEncomendas] AS
SELECT DISTINCT intIdMovimentoCab, strNumEncomenda AS NumEnc
FROM M07_MovimentosEntrada_Lin
WHERE ISNULL(bitIntegrado, 0) = 0 AND ISNULL(bitEliminado, 0) = 0
GO

-- Planning of the print machines (M01_PLN_*, M04_*)

CREATE VIEW [dbo].[View_PLN_ListaPlaneamentos] AS
SELECT c.strNumero, c.strAno, c.chrEmp, c.strDoc, c.intNumero, c.strCodDesenho, c.strRefCliente, l.strCodMaquina, l.dtmInicio,
       c.intTempoSetup, c.fltQtdPrevista, c.fltPecasHora, l.dtmFim, c.strCodCliente, c.strHash, c.bitIniciado, c.bitEliminado,
       c.updateStamp AS updateCab, l.updateStamp AS updateLin, c.bitConcluido, c.strEncomenda
FROM M01_PLN_OrdensFabrico_Cab c
JOIN M01_PLN_OrdensFabrico_Lin l ON l.strAno = c.strAno AND l.chrEmp = c.chrEmp AND l.strDoc = c.strDoc AND l.intNumero = c.intNumero
GO

CREATE VIEW [dbo].[View_PLN_ListaPlaneamentoMaquina] AS
SELECT l.strCodMaquina, c.strNumero, c.strCodDesenho, c.strRefCliente, l.dtmInicio, l.dtmFim, c.fltQtdPrevista, c.fltPecasHora,
       l.intOrdem, c.bitIniciado, c.bitEliminado,
       (SELECT MAX(p.dtmInicioPausa) FROM M04_MaquinaPausas p WHERE p.IntIdMovimento = c.intIdMovimentoProd AND p.dtmFimPausa IS NULL) AS dtmInicioPausa
FROM M01_PLN_OrdensFabrico_Cab c
JOIN M01_PLN_OrdensFabrico_Lin l ON l.strAno = c.strAno AND l.chrEmp = c.chrEmp AND l.strDoc = c.strDoc AND l.intNumero = c.intNumero
WHERE c.bitConcluido IS NULL
GO

CREATE VIEW [dbo].[View_PLN_ListaPlaneamentoMaquina_Historico] AS
SELECT l.strCodMaquina, c.strNumero, c.strCodDesenho, l.dtmInicio, l.dtmFim, c.fltQtdPrevista, c.bitIniciado, c.bitConcluido, c.bitEliminado
FROM M01_PLN_OrdensFabrico_Cab c
JOIN M01_PLN_OrdensFabrico_Lin l ON l.strAno = c.strAno AND l.chrEmp = c.chrEmp AND l.strDoc = c.strDoc AND l.intNumero = c.intNumero
GO

CREATE VIEW [dbo].[View_PLN_ListaEstadoMaquina] AS
SELECT StrCodMaquina, StrCodDesenho, DtmInicio AS inicioProd, DtmFim AS fimProd
FROM M04_MovimentosMaquina
GO

CREATE VIEW [dbo].[View_PLN_PecasPorEstampar] AS
SELECT t.StrCodDesenho AS desenho, s.fltQtdActual AS qtd
FROM M01_SSCC_Cab s
JOIN T99_0204_SubArtTam t ON t.StrCodArtigo = s.strArtigoCodigo AND t.StrCodSubArtigo = s.[StrPeça]
WHERE s.dtmInicioProducao IS NULL AND ISNULL(s.bitEliminado, 0) = 0
GO

CREATE VIEW [dbo].[View_PLN_QuantidadePorEstampar] AS
SELECT t.StrCodDesenho AS codDesenho, CAST(SUM(ISNULL(s.fltQtdActual, 0)) AS int) AS qtdFalta
FROM M01_SSCC_Cab s
JOIN T99_0204_SubArtTam t ON t.StrCodArtigo = s.strArtigoCodigo AND t.StrCodSubArtigo = s.[StrPeça]
WHERE s.dtmInicioProducao IS NULL AND ISNULL(s.bitEliminado, 0) = 0
GROUP BY t.StrCodDesenho
GO

CREATE VIEW [dbo].[View_PLN_QuantidadesProduzidas] AS
SELECT m.StrCodMaquina AS strMaquina, m.StrCodDesenho AS strDesenho,
       SUM(ISNULL(s.fltQuantidadeEstampada, 0)) AS fltProduzida,
       SUM(ISNULL(s.fltQuantidadeInicial, 0) - ISNULL(s.fltQuantidadeEstampada, 0)) AS fltFalta
FROM M04_MovimentosMaquina m
JOIN M03_MovimentosProducao mp ON mp.intIdMovimentoMaq = m.IntId
JOIN M01_SSCC_Cab s ON s.strIA_00_SSCC = mp.StrSSCC
GROUP BY m.StrCodMaquina, m.StrCodDesenho
GO

-- Shifts: 1 = 06h-14h, 2 = 14h-22h, 3 = 22h-06h; Dia = day of the month without leading zero
CREATE VIEW [dbo].[View_PLN_QuantidadesPorTurno] AS
SELECT m.StrCodMaquina AS strMaquina,
       CASE WHEN SUBSTRING(CONVERT(nvarchar(19), s.dtmFimProducao, 120), 12, 2) >= '06'
             AND SUBSTRING(CONVERT(nvarchar(19), s.dtmFimProducao, 120), 12, 2) < '14' THEN '1'
            WHEN SUBSTRING(CONVERT(nvarchar(19), s.dtmFimProducao, 120), 12, 2) >= '14'
             AND SUBSTRING(CONVERT(nvarchar(19), s.dtmFimProducao, 120), 12, 2) < '22' THEN '2'
            ELSE '3' END AS Turno,
       CAST(CAST(SUBSTRING(CONVERT(nvarchar(19), s.dtmFimProducao, 120), 9, 2) AS int) AS nvarchar(2)) AS Dia,
       s.dtmInicioProducao AS Inicio, s.dtmFimProducao AS Fim, s.fltQuantidadeEstampada AS fltProduzida
FROM M01_SSCC_Cab s
JOIN M03_MovimentosProducao mp ON mp.StrSSCC = s.strIA_00_SSCC
JOIN M04_MovimentosMaquina m ON m.IntId = mp.intIdMovimentoMaq
WHERE s.dtmFimProducao IS NOT NULL
GO

CREATE VIEW [dbo].[View_MovimentoProducao_Media] AS
SELECT m.IntId AS idMovimento, m.StrCodDesenho AS desenho,
       (SELECT MAX(d.IntQtdPecasHora) FROM T03_Desenhos d WHERE d.StrCodDesenho = m.StrCodDesenho) AS mediaHora
FROM M04_MovimentosMaquina m
GO

CREATE VIEW [dbo].[View_Prod_ListaTodasMaquinasOF] AS
SELECT mq.StrCodMaquina, c.intNumero AS NumOF, m.StrCodDesenho, d.StrDesenhoPai
FROM T07_Maquinas mq
LEFT JOIN M04_MovimentosMaquina m ON m.StrCodMaquina = mq.StrCodMaquina AND m.BitConcluida IS NULL
LEFT JOIN M01_PLN_OrdensFabrico_Cab c ON c.intIdMovimentoProd = m.IntId
LEFT JOIN T030_DesenhosCab d ON d.StrCodDesenho = m.StrCodDesenho
GO

-- Frames (quadros) of a layer: SP_QDR_Insert creates one and returns its id, SP_QDR_Delete marks one deleted

CREATE PROCEDURE [dbo].[SP_QDR_Insert]
    @IdProcesso int,
    @IdMotivo int,
    @UserRegisto nvarchar(255),
    @IdTipo int,
    @Obs nvarchar(max)
AS
BEGIN
    INSERT INTO T033_DesenhosQuadros (IntIdProcesso, IntIdMotivo, IntIdTpQuadro, StrObservacoes, FltAlturaQuadro, FltLarguraQuadro,
        IntNumLinhas, StrAngulo, BitEliminado, StrUserRegisto, DtmDataRegisto)
    SELECT p.IntIdProcesso, @IdMotivo, @IdTipo, @Obs, v.FltAltura, v.FltLargura, p.IntNumLinhas, p.StrAngulo, 0, @UserRegisto, GETDATE()
    FROM T032_DesenhosProcesso p
    LEFT JOIN T031_DesenhosVersoes v ON v.IntIdVersao = p.IntIdVersao
    WHERE p.IntIdProcesso = @IdProcesso

    SELECT MAX(IntId) FROM T033_DesenhosQuadros WHERE IntIdProcesso = @IdProcesso
END
GO

CREATE PROCEDURE [dbo].[SP_QDR_Delete]
    @Id int,
    @UserDelete nvarchar(255)
AS
BEGIN
    UPDATE T033_DesenhosQuadros SET BitEliminado = 1, StrUserEliminado = @UserDelete, DtmDataEliminado = GETDATE()
    WHERE IntId = @Id

    SELECT IntId FROM T033_DesenhosQuadros WHERE IntId = @Id AND BitEliminado = 1
END
GO

CREATE VIEW [dbo].[View_ERP_TaxasIva] AS
SELECT intCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Taxas_Iva
GO

CREATE VIEW [dbo].[View_ERP_UnidadesMedida] AS
SELECT strAbreviatura, strDescricao FROM Emp_CYDARO.dbo.Tbl_Gce_Unidades
GO

CREATE VIEW [dbo].[View_ERP_Categorias] AS
SELECT strCodigo, strDescricao FROM Emp_CYDARO.dbo.Tbl_Gce_Categorias
GO
