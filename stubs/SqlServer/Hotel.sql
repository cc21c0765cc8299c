-- Stand-in for the hotel program's database SHERCOGESTIONHOTEL (another program's, not TalvaTix's):
-- only the tables and columns that Cobro's room-charge lookup reads. Loaded by stubs/SqlServer.
CREATE DATABASE SHERCOGESTIONHOTEL;
GO
USE SHERCOGESTIONHOTEL;
GO
CREATE TABLE RESERVAS (
    RESID int IDENTITY(1,1) PRIMARY KEY,
    RESFECHAINI date,
    RESFECHAFIN date,
    RESCHECKOUT char(1) NOT NULL DEFAULT 'N',
    resestado int NOT NULL DEFAULT 0
);
CREATE TABLE DETALLEOCUPACION (
    DOIDRESERVA int,
    DONUMHABIACION varchar(10),
    DOIDCLIENTE int
);
CREATE TABLE CLIENTES (
    USID int IDENTITY(1,1) PRIMARY KEY,
    USNOMBRE char(30),
    USAPELLIDO1 char(30),
    USAPELLIDO2 char(30),
    USDNI varchar(20)
);
GO
-- One guest staying today in room 101, so that a room charge finds someone.
INSERT INTO CLIENTES (USNOMBRE, USAPELLIDO1, USAPELLIDO2, USDNI) VALUES ('Ana', 'García', 'López', '12345678Z');
INSERT INTO RESERVAS (RESFECHAINI, RESFECHAFIN, RESCHECKOUT, resestado) VALUES (DATEADD(day, -1, GETDATE()), DATEADD(day, 2, GETDATE()), 'N', 0);
INSERT INTO DETALLEOCUPACION (DOIDRESERVA, DONUMHABIACION, DOIDCLIENTE) VALUES (1, '101', 1);
GO
