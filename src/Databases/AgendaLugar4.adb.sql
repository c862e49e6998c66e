-- Place 4 (AuthorizationForm.gs_BD_Auxiliar2 = gs_BD_Lugar4): DatabaseConnections' fourth connection (FourthDatabase).
-- Checked by AuthorizationForm at start: cid is the access key (empty: none asked), cAsistente, cAmiento
-- and cLugar3..5 tell whether place 1..5 is open with its key (AuthorizationForm.gs_OleDb_CTRLSYSTL).
CREATE TABLE beneficiario (cid TEXT NOT NULL DEFAULT '', cAsistente TEXT NOT NULL DEFAULT '', cAmiento TEXT NOT NULL DEFAULT '',
    cLugar3 TEXT NOT NULL DEFAULT '', cLugar4 TEXT NOT NULL DEFAULT '', cLugar5 TEXT NOT NULL DEFAULT '');
INSERT INTO beneficiario DEFAULT VALUES;
