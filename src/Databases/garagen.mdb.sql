-- Holidays (AuthorizationForm.gs_BD_Maestro; HolidaysForm opens it as garagen.mdb in the data folder).
CREATE TABLE lb_festivos (A_ID INTEGER PRIMARY KEY AUTOINCREMENT, A_FECHA DATETIME, A_FESTCOM1 TEXT, A_FESTCOM2 TEXT, A_FESTCOM3 TEXT);
