-- Tables read by UC_Pagos. FechaCobro is text yyyyMMdd and HoraCobro text HHmmss.
CREATE TABLE IF NOT EXISTS IDMes (
    ID INT PRIMARY KEY,
    Descrip VARCHAR(20) NOT NULL
);
INSERT IGNORE INTO IDMes (ID, Descrip) VALUES
    (1, 'ENERO'), (2, 'FEBRERO'), (3, 'MARZO'), (4, 'ABRIL'), (5, 'MAYO'), (6, 'JUNIO'),
    (7, 'JULIO'), (8, 'AGOSTO'), (9, 'SEPTIEMBRE'), (10, 'OCTUBRE'), (11, 'NOVIEMBRE'), (12, 'DICIEMBRE');

CREATE TABLE IF NOT EXISTS IDTipoCobro (
    ID VARCHAR(20) PRIMARY KEY,
    Descrip VARCHAR(100) NOT NULL,
    PagoMensual BOOLEAN NOT NULL,
    MaxNumPagos INT NOT NULL
);

CREATE TABLE IF NOT EXISTS ReportePagosBNB (
    CodUEELPZ VARCHAR(20) NOT NULL,
    CodConceptoCobro VARCHAR(20) NOT NULL,
    PerFacturacion INT NOT NULL,
    Importe DECIMAL(10,2) NOT NULL,
    FechaCobro CHAR(8) NOT NULL,
    HoraCobro CHAR(6) NOT NULL
);

CREATE TABLE IF NOT EXISTS ReportePagosMSC (
    CodUEELPZ VARCHAR(20) NOT NULL,
    CodConceptoCobro VARCHAR(20) NOT NULL,
    Importe DECIMAL(10,2) NOT NULL,
    FechaCobro CHAR(8) NOT NULL,
    HoraCobro CHAR(6) NOT NULL
);
