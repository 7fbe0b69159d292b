-- Stands in for SQL Server (TDS front end over PostgreSQL): the host's general database
-- CompacWAdmin with its users (tbl00001tk) and the company list the company screen reads.
CREATE DATABASE CompacWAdmin
GO
USE [CompacWAdmin]
CREATE TABLE [dbo].[tbl00001tk](
	[iduser] [int] IDENTITY(1,1) NOT NULL,
	[paterno] [varchar](50) NULL,
	[materno] [varchar](50) NULL,
	[nombre] [varchar](50) NULL,
	[clave] [varchar](20) NULL,
	[totalopc] [int] NULL DEFAULT ((0)),
	[acceso] [bit] NULL DEFAULT ((0)),
	[autoproces] [int] NULL DEFAULT ((0)),
	[email] [varchar](100) NULL,
	[clavec] [varchar](50) NULL,
	[servsmtp] [varchar](100) NULL,
	[puerto] [int] NULL DEFAULT ((0)),
	[seguridad] [bit] NULL DEFAULT ((0)),
	[seg] [varchar](50) NULL,
	[depto_req] [int] NULL DEFAULT ((0)),
 CONSTRAINT [PK_tbl00001tk] PRIMARY KEY CLUSTERED ([iduser] ASC) WITH (PAD_INDEX = OFF) ON [PRIMARY]
) ON [PRIMARY]
CREATE TABLE [dbo].[Empresas](
	[CidEmpresa] [int] NOT NULL,
	[Cnombree01] [varchar](150) NULL,
	[CrutaDatos] [varchar](253) NULL,
	[Crutares01] [varchar](253) NULL,
 CONSTRAINT [PK_Empresas] PRIMARY KEY CLUSTERED ([CidEmpresa] ASC)
)
GO
INSERT INTO tbl00001tk (paterno, materno, nombre, clave, totalopc, acceso, autoproces, email, clavec, servsmtp, puerto, seguridad, seg, depto_req)
VALUES ('ADMIN', '', 'ADMINISTRADOR', 'admin', 0, 0, 0, '', '', '', 0, 0, '', 0)
INSERT INTO Empresas VALUES (2, 'EMPRESA DEMO SA DE CV', 'C:\Compac\Empresas\adEmpresaDemo', 'C:\Compac\Empresas\Reportes\adEmpresaDemo')
