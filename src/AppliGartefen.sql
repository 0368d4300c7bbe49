-- Schéma de la base AppliGartefen (SQL Server)
CREATE TABLE [Login] (
    [Id]      INT IDENTITY (1, 1) NOT NULL PRIMARY KEY,
    [Licence] NVARCHAR (50) NULL,
    [NomUser] NVARCHAR (50) NULL,
    [Mdp]     NVARCHAR (50) NULL,
    [Active]  BIT NOT NULL DEFAULT 0,
    [Collab]  NVARCHAR (50) NOT NULL DEFAULT 'Libre',
    [Reserve] NVARCHAR (50) NULL
);

CREATE TABLE [User] (
    [Id]            INT IDENTITY (1, 1) NOT NULL PRIMARY KEY,
    [Nom]           NVARCHAR (50) NOT NULL,
    [Statut]        BIT NOT NULL DEFAULT 0,
    [DateConnexion] DATE NULL,
    [Admin]         BIT NOT NULL DEFAULT 0
);

CREATE TABLE [Connexions] (
    [Id]                   INT IDENTITY (1, 1) NOT NULL PRIMARY KEY,
    [DATE]                 DATE NULL,
    [Heure]                TIME (7) NULL,
    [User]                 NVARCHAR (MAX) NULL,
    [TypeConnexion]        NVARCHAR (50) NULL,
    [IdLicence]            INT NULL,
    [Licence]              NVARCHAR (50) NULL,
    [ConnexionSimultannes] INT NULL,
    [NblicencesLibres]     INT NULL
);

CREATE TABLE [Sessions] (
    [Id]                   INT IDENTITY (1, 1) NOT NULL PRIMARY KEY,
    [DATE]                 DATE NULL,
    [Heure]                TIME (7) NULL,
    [tempsUtilis]          TIME (7) NULL,
    [User]                 NVARCHAR (MAX) NULL,
    [licenceUtilis]        INT NULL,
    [DecoForce]            BIT NULL,
    [ConnexionSimultannes] INT NULL,
    [NblicencesLibres]     INT NULL
);
