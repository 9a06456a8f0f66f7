CREATE TABLE [dbo].[PostaciZBajek] (
    [Postać]        NVARCHAR (50) NOT NULL PRIMARY KEY,
    [Bajka]         NTEXT         NOT NULL,
    [Płeć]          INT           NOT NULL,
    [Przeciwnik]    NTEXT         NOT NULL,
    [NumerTelefonu] INT           NOT NULL
);
