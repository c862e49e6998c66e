''' <summary>
''' The last argument of a DataAccess call: the database a statement goes to (DatabaseConnections picks the
''' connection by it) and the slot of the reader that a later Close… call with the same value ends.
''' Values are grouped by database; each group names the forms whose statements it carries.
''' </summary>
Public Enum QueryMode
    ' Main database (SixthDatabase).
    Normal
    Main
    Standard
    Obreren
    Agenda
    Reader
    Read
    Lectura
    Scalar
    cGetSingleValue
    Contacts
    Notes
    Annotations
    Documents
    Área_de_Mantenimiento_de_servicios
    Citas
    Alarmas
    Notas
    Texto
    BotonSi_No
    ' Place 1 (FirstDatabase): contacts (BookingForm.FormLoadAndFields) and the protocol register (MainForm3.SaveAndProtocol).
    FirstDatabase
    Protocol
    Lookup
    AddressBook
    ' Place 2 (SecondDatabase): the calendar and booking forms and the reminders (ScheduleDatabase).
    SecondDatabase
    Second
    Segnalazioni
    Scadenze
    Execute
    NonQuery
    Numeric
    Text
    WithParameter
    Write
    Insert
    ' Place 3 (ThirdDatabase): the entries (EntryOperations) and the appointment grid (CalendarForm2).
    ThirdDatabase
    Third
    INNER
    Id
    Appointments
    Update
    ' Place 4 (FourthDatabase).
    FourthDatabase
    Fourth
    ' Place 5 (FifthDatabase).
    FifthDatabase
    Fifth
End Enum
