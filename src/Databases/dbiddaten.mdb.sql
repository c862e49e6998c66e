-- Place 2 (AuthorizationForm.gs_BD_Control = gs_BD_Lugar2): DatabaseConnections' second connection
-- (SecondDatabase), the calendar forms' appointments.
-- Checked by AuthorizationForm at start: cid is the access key (empty: none asked), cAsistente, cAmiento
-- and cLugar3..5 tell whether place 1..5 is open with its key (AuthorizationForm.gs_OleDb_CTRLSYSTL).
CREATE TABLE beneficiario (cid TEXT NOT NULL DEFAULT '', cAsistente TEXT NOT NULL DEFAULT '', cAmiento TEXT NOT NULL DEFAULT '',
    cLugar3 TEXT NOT NULL DEFAULT '', cLugar4 TEXT NOT NULL DEFAULT '', cLugar5 TEXT NOT NULL DEFAULT '');
INSERT INTO beneficiario DEFAULT VALUES;

-- CalendarForm.DayViewBookings (QueryMode.SecondDatabase): day blocks, Date.From/Date.To as date serials, times in minutes.
CREATE TABLE [Date] (Id INTEGER PRIMARY KEY AUTOINCREMENT, [Date.From] DOUBLE, [Date.To] DOUBLE, [Az.FromTime] INTEGER,
    [Az.ToTime] INTEGER, Subject TEXT, CalendarState INTEGER NOT NULL DEFAULT 0, AllDayEvent INTEGER NOT NULL DEFAULT 0);

-- CalendarForm.Report: activities and their repeats.
CREATE TABLE New_Activ (ID_NewActiv INTEGER PRIMARY KEY AUTOINCREMENT, Data DOUBLE, Data_Appunt DOUBLE, Data_Fine DOUBLE,
    Ora_Appunt INTEGER, Ora_Fine INTEGER, Descrizione TEXT, ID_Parent INTEGER, Luogo TEXT, Categoria TEXT,
    Completata INTEGER NOT NULL DEFAULT 0, N_Prior INTEGER NOT NULL DEFAULT 0, Segnala_Winapp INTEGER NOT NULL DEFAULT 0,
    Tutto_Giorno INTEGER NOT NULL DEFAULT 0, Cancro INTEGER NOT NULL DEFAULT 0, Ricorsive INTEGER NOT NULL DEFAULT 0,
    Utente TEXT, Bookmark BOOLEAN NOT NULL DEFAULT 0, Riservato BOOLEAN NOT NULL DEFAULT 0, Visibilita INTEGER);
CREATE TABLE Ricorr (ID_Appointmento INTEGER, Data DOUBLE, Data_Modificata DOUBLE, Ora_Inizio INTEGER, Ora_Fine INTEGER,
    Completata INTEGER NOT NULL DEFAULT 0, Priorita INTEGER NOT NULL DEFAULT 0, N_Prior INTEGER NOT NULL DEFAULT 0);

-- BookingForm.LinkedEntryUpdate (QueryMode.Write): appointments.
CREATE TABLE CalAppuntamenti (IdAppuntamenti INTEGER PRIMARY KEY AUTOINCREMENT, OggettoAppuntamenti TEXT,
    DaInAppuntamenti DOUBLE, DaOraInAppuntamenti DOUBLE, AInAppuntamenti DOUBLE, AOraInAppuntamenti DOUBLE,
    Cla1Appuntamenti TEXT, Cla2Appuntamenti TEXT, Cla3Appuntamenti TEXT, Cla4Appuntamenti TEXT);
