-- Place 3 (AuthorizationForm.gs_BD_Auxiliar1 = gs_BD_Lugar3): DatabaseConnections' third connection
-- (ThirdDatabase), the entries and notes (EntryOperations, EntryForm) and CalendarForm2.Grid's reminders.
-- Checked by AuthorizationForm at start: cid is the access key (empty: none asked), cAsistente, cAmiento
-- and cLugar3..5 tell whether place 1..5 is open with its key (AuthorizationForm.gs_OleDb_CTRLSYSTL).
CREATE TABLE beneficiario (cid TEXT NOT NULL DEFAULT '', cAsistente TEXT NOT NULL DEFAULT '', cAmiento TEXT NOT NULL DEFAULT '',
    cLugar3 TEXT NOT NULL DEFAULT '', cLugar4 TEXT NOT NULL DEFAULT '', cLugar5 TEXT NOT NULL DEFAULT '');
INSERT INTO beneficiario DEFAULT VALUES;

-- EntryOperations (QueryMode.INNER): entries, times as date serials.
CREATE TABLE Agenda (ID INTEGER PRIMARY KEY AUTOINCREMENT, Elem TEXT, Agendado DOUBLE, FechaTemp DOUBLE, Fecha DOUBLE,
    Ancho INTEGER, Alto INTEGER, Mensaje TEXT, ConAviso INTEGER, ModoAviso INTEGER, Hora DOUBLE, Minuto INTEGER,
    Segundo INTEGER, Recurrencia INTEGER NOT NULL DEFAULT 0, Icono TEXT, Activo INTEGER NOT NULL DEFAULT 0);

-- EntryForm: notes.
CREATE TABLE NOTAS (AutoInc INTEGER PRIMARY KEY AUTOINCREMENT, inicio DOUBLE, fin DOUBLE, lapdiff INTEGER,
    soloalertas TEXT, anchura INTEGER, altura INTEGER, TEXTO TEXT);

-- CalendarForm2.Grid: reminders of an account.
CREATE TABLE PPagar (ID INTEGER PRIMARY KEY AUTOINCREMENT, MessageData TEXT, LD TEXT, DateData DOUBLE,
    Interval INTEGER NOT NULL DEFAULT 0, Direction INTEGER, CreatorAccount TEXT);
