-- Place 5 (AuthorizationForm.gs_BD_Co_Loc_BD): DatabaseConnections' fifth connection (FifthDatabase) and FilterForm's.
-- Checked by AuthorizationForm at start: cid is the access key (empty: none asked), cAsistente, cAmiento
-- and cLugar3..5 tell whether place 1..5 is open with its key (AuthorizationForm.gs_OleDb_CTRLSYSTL).
CREATE TABLE beneficiario (cid TEXT NOT NULL DEFAULT '', cAsistente TEXT NOT NULL DEFAULT '', cAmiento TEXT NOT NULL DEFAULT '',
    cLugar3 TEXT NOT NULL DEFAULT '', cLugar4 TEXT NOT NULL DEFAULT '', cLugar5 TEXT NOT NULL DEFAULT '');
INSERT INTO beneficiario DEFAULT VALUES;

-- FilterForm: other appointments, coFch/coFchHoraFin as date serials, coBloc a colour.
CREATE TABLE CitaOtros (coEve INTEGER PRIMARY KEY AUTOINCREMENT, coAgd INTEGER, coTipo INTEGER, coStatus INTEGER,
    coFch DOUBLE, coFchHoraFin DOUBLE, caTitulo TEXT, coTexto TEXT, coNeto DOUBLE, coBloc INTEGER, coColo INTEGER);
