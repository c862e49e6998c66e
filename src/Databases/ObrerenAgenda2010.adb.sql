-- Main database (AuthorizationForm.gs_BD): DatabaseConnections' sixth connection (SixthDatabase) and
-- ItemForm's. Access Date/Time values that the code reads as numbers are DOUBLE date serials;
-- those it reads as dates are DATETIME.
-- Checked by AuthorizationForm at start: cid is the access key (empty: none asked), cAsistente, cAmiento
-- and cLugar3..5 tell whether place 1..5 is open with its key (AuthorizationForm.gs_OleDb_CTRLSYSTL).
CREATE TABLE beneficiario (cid TEXT NOT NULL DEFAULT '', cAsistente TEXT NOT NULL DEFAULT '', cAmiento TEXT NOT NULL DEFAULT '',
    cLugar3 TEXT NOT NULL DEFAULT '', cLugar4 TEXT NOT NULL DEFAULT '', cLugar5 TEXT NOT NULL DEFAULT '');
INSERT INTO beneficiario DEFAULT VALUES;

-- MainForm: today's annotations.
CREATE TABLE Anotaciones (IdAnotacion INTEGER PRIMARY KEY AUTOINCREMENT, nFch DOUBLE);

-- MainForm3.PhoneGrid (QueryMode.Standard): telephone book and clock.
CREATE TABLE agenda (CODIGO INTEGER PRIMARY KEY AUTOINCREMENT, NOMBRE TEXT, DIRECCION TEXT, TELEFONO TEXT, TELEFONO1 TEXT, TELEFONO2 TEXT);
CREATE TABLE reloj (COMIENZO TEXT);

-- SearchForm (QueryMode.Lectura): contacts and their groups. SearchForm reads fields 13 to 21 by
-- position (MostrarCampos digits + 12), which Campo13..Campo21 hold.
CREATE TABLE Contactos (CodContacto INTEGER PRIMARY KEY AUTOINCREMENT, Par BOOLEAN NOT NULL DEFAULT 0, Grupos TEXT,
    Nombre TEXT, Nombres TEXT, Apellidos TEXT, MostrarCampos TEXT NOT NULL DEFAULT '0', Empresa TEXT, Direccion TEXT,
    Poblacion TEXT, Campo10 TEXT, Campo11 TEXT, Campo12 TEXT, Campo13 TEXT, Campo14 TEXT, Campo15 TEXT, Campo16 TEXT,
    Campo17 TEXT, Campo18 TEXT, Campo19 TEXT, Campo20 TEXT, Campo21 TEXT,
    Direccion2 TEXT, Poblacion2 TEXT, Provincia TEXT, Provincia2 TEXT);
CREATE TABLE Grupos (Grupo TEXT);

-- MainForm2 (QueryMode.Notas): note headings.
CREATE TABLE NotasCab (Numero INTEGER PRIMARY KEY, Titulo TEXT, Sin_Mas INTEGER NOT NULL DEFAULT 0);

-- CalendarForm3 (QueryMode.Texto): tasks by date serial.
CREATE TABLE FechasTareas (ID INTEGER PRIMARY KEY);
CREATE TABLE Registro (ID INTEGER PRIMARY KEY, INICIO DOUBLE, FIN DOUBLE, TITULO TEXT, DESCRIPCION TEXT, CATEGORIA TEXT);

-- ImportForm (QueryMode.Agenda): blocks; the import file it reads has the same Codarr and Listas.
CREATE TABLE codarr (l3id TEXT, l3id0 TEXT, CODARR TEXT, CODTERC TEXT);
CREATE TABLE Listas (l1 TEXT, L2ID TEXT, L2DESC TEXT);

-- ItemForm: saints' days.
CREATE TABLE Santos (Idesan INTEGER PRIMARY KEY AUTOINCREMENT, Fecha DATETIME, Santo TEXT);
