-- Place 1 (AuthorizationForm.gs_BD_Contactos = gs_BD_Lugar1): DatabaseConnections' first connection
-- (FirstDatabase), BookingForm.FormLoadAndFields's contacts and MainForm3.SaveAndProtocol's protocol register.
-- Checked by AuthorizationForm at start: cid is the access key (empty: none asked), cAsistente, cAmiento
-- and cLugar3..5 tell whether place 1..5 is open with its key (AuthorizationForm.gs_OleDb_CTRLSYSTL).
CREATE TABLE beneficiario (cid TEXT NOT NULL DEFAULT '', cAsistente TEXT NOT NULL DEFAULT '', cAmiento TEXT NOT NULL DEFAULT '',
    cLugar3 TEXT NOT NULL DEFAULT '', cLugar4 TEXT NOT NULL DEFAULT '', cLugar5 TEXT NOT NULL DEFAULT '');
INSERT INTO beneficiario DEFAULT VALUES;

-- BookingForm.FormLoadAndFields (QueryMode.Lookup).
CREATE TABLE CONTACTS (ID INTEGER PRIMARY KEY AUTOINCREMENT, Client_ID INTEGER, Code TEXT, Contact TEXT, Last_Name TEXT, Department TEXT);

-- MainForm3.SaveAndProtocol (QueryMode.Protocol): incoming and outgoing mail, numbered by Progressivo; the outgoing
-- save also sets Oggetto_Uscita, Data_Invio and Protocollo_Uscita.
CREATE TABLE Entrate (Progressivo INTEGER PRIMARY KEY, Oggetto TEXT, Incaricati TEXT, Nota TEXT, Documento TEXT,
    Mittente TEXT, Destinatario TEXT, Annotazione TEXT, Categoria TEXT, Tipo_Documento TEXT, Classificazione TEXT,
    Mezzo_Invio TEXT, Cit_Pag_fasc TEXT, Data_Ricezione TEXT, Num_Prot_Ricezione TEXT, Prot_Mitt_Arr TEXT,
    Inoltrato_a TEXT, Cronologico_Classificazione TEXT, Tipo_Corrispondenza TEXT, Cronologico_Categoria TEXT,
    Cronologico_TipoDoc TEXT, Riferimento TEXT, Fascicolo TEXT, Pratica TEXT, Ufficio TEXT, Progr_PEC TEXT, Mezzo TEXT,
    Inoltrata_da TEXT, DataConsegna DOUBLE, DataScadenza DOUBLE, DataEvasione DOUBLE, Evaso BOOLEAN, Informativa BOOLEAN,
    PEC BOOLEAN, Largh_Pre_Scaden INTEGER, Largh_Pre_Riserv INTEGER, Largh_Pre_Evasio INTEGER, Corpo TEXT, Vocedest TEXT,
    Campo_Extra1 TEXT, Campo_Extra2 TEXT, Oggetto_Uscita TEXT, Data_Invio TEXT, Protocollo_Uscita TEXT);

-- MainForm3.SaveAndProtocol (QueryMode.Protocol): the recipients listed, after "Nessuno", in the card's two note combos.
CREATE TABLE Destinatari (Nessuno TEXT);
