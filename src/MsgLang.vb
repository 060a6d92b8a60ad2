''' <summary>
''' Holds the program's user-interface texts in several languages and returns them by message code.
''' A shared two-dimensional string table is indexed first by LNG and then by MSG. DefineMessages
''' fills it from each constructor, so the table is complete before any instance method can read it.
''' Each instance keeps its own current language, which starts at ENG and changes only through
''' SetLang, which clamps bad codes. GetMessage reads the table either for that current language or
''' for a language the caller names.
''' </summary>
Public Class MsgLang

    ''' <summary>
    ''' LNGSTART and LNGSIZE are bounds, not languages. Valid codes run from ENG=1 to PORTUGUESE=6,
    ''' SetLang tests against both ends, and LNGSIZE=7 sizes the first dimension of sMsg. A new
    ''' language goes just before LNGSIZE so the table grows with it, and it then needs its own
    ''' block in DefineMessages, or every lookup for it returns Nothing. Inserting it elsewhere
    ''' renumbers the later members, which matters only to code holding raw integers, such as a
    ''' value taken from GetLangCode.
    ''' </summary>
    Public Enum LNG
        LNGSTART = 0
        ENG
        FRA
        GREEK
        DANISH
        ITALIAN
        PORTUGUESE
        LNGSIZE
    End Enum

    ''' <summary>
    ''' Values are implicit from LANGUAGE=1 to MSG_MSG_SAVE_CHANGES=35. Callers pass these names to
    ''' GetMessage, and DefineMessages keys every text by the same names.
    ''' </summary>
    Public Enum MSG
        ' Don't forget to add the correct message in DefineMessages with MSGSIZE
        MSGSTART = 0
        LANGUAGE
        TODAY
        YESTERDAY
        LIVE
        CTRL_LB_SETUP_PLAYER
        CTRL_LB_SETUP_TAB
        CTRL_LB_SETUP_TABNAMES
        CTRL_LB_SETUP_DATESELECTOR1
        CTRL_LB_SETUP_CHANNELORGANIZE
        CTRL_LB_SETUP_CHANNELFILE
        CTRL_LB_TAB1_DATE
        CTRL_TVLISTCOLUMN_CHANNEL
        CTRL_TVLISTCOLUMN_TYPE
        CTRL_TVLISTCOLUMN_TAB
        CTRL_TVLISTCOLUMN_DATE
        MENU_MENU
        MENU_EXIT
        MENU_ABOUT
        MENU_SETUP
        MENU_DEFAULT_PLAYER
        MENU_LISTVIEWLARGEICON
        MENU_LISTVIEWSMALLICON
        MENU_LISTVIEWSLIST
        MENU_LISTVIEWSDETAILS
        BT_SETUP_SELECT_COUNTRY
        BT_SETUP_EDIT_START
        BT_SETUP_EDIT_END
        BT_SETUP_CHANNELS
        BT_SETUP_ITEM_PLAY
        BT_SETUP_ITEM_ADD
        BT_SETUP_ITEM_UP
        BT_SETUP_ITEM_DOWN
        BT_SETUP_ITEM_DEL
        BT_SETUP_ITEM_CLEAR
        MSG_MSG_SAVE_CHANGES
        ''' <summary>
        ''' MSGSIZE=36 sizes the second dimension of sMsg. A member inserted above it shifts every
        ''' later value by one, which is harmless for callers that use the names but not for values
        ''' held as plain integers.
        ''' </summary>
        MSGSIZE
    End Enum

    ''' <summary>
    ''' Dim at class level makes a private instance field, so each MsgLang object has its own
    ''' language while all of them share one sMsg table. It only ever holds 1 to 6, since New sets
    ''' ENG and SetLang clamps everything else.
    ''' </summary>
    Dim iLng As Integer
    ''' <summary>
    ''' VB array bounds are upper limits, so this is 8 rows by 37 columns (0..7 and 0..36). Row 0,
    ''' row 7, column 0 and column 36 are never assigned and hold Nothing. A lookup there returns
    ''' Nothing rather than failing, while an index beyond them throws IndexOutOfRangeException.
    ''' </summary>
    Private Shared sMsg(LNG.LNGSIZE, MSG.MSGSIZE) As String

    ''' <summary>
    ''' Each new instance reruns DefineMessages, which rewrites the shared table with the same
    ''' strings. Nothing else is reset, so languages already chosen by other instances stay as they
    ''' were.
    ''' </summary>
    Public Sub New()
        iLng = LNG.ENG
        DefineMessages()
    End Sub
    ''' <summary>
    ''' For example, SetLang(LNG.GREEK) stores 3, while SetLang(7) or SetLang(0) stores ENG=1.
    ''' </summary>
    Public Sub SetLang(ByVal _iLng As Integer)
        ' Zero, negative and values from LNGSIZE up are replaced by ENG rather than rejected, so
        ' callers get no error for a bad code. Both comparisons are always evaluated because Or
        ' does not short-circuit, which is harmless here.
        If _iLng <= LNG.LNGSTART Or _iLng >= LNG.LNGSIZE Then _iLng = LNG.ENG
        iLng = _iLng
    End Sub
    ''' <summary>
    ''' Returns the clamped code, so it can differ from what was passed to SetLang; for example, 9
    ''' comes back as 1.
    ''' </summary>
    Public Function GetLangCode() As Integer
        Return iLng
    End Function

    ''' <summary>
    ''' Fills one block per language, and each block sets the 35 entries from LANGUAGE to
    ''' MSG_MSG_SAVE_CHANGES. Assignments are keyed by enum name, so the order of blocks and of
    ''' lines within a block is free; CTRL_LB_TAB1_DATE already sits out of enum order. A message
    ''' left out of a block reads back as Nothing for that language, and there is no fallback to
    ''' English.
    ''' </summary>
    Private Sub DefineMessages()
        Dim iLang As Integer

        ' iLang selects the row for every assignment that follows, so a new block must reset it
        ' first. Otherwise its texts would overwrite the previous language's row.
        iLang = LNG.FRA
        sMsg(iLang, MSG.LANGUAGE) = "Français"
        sMsg(iLang, MSG.TODAY) = "Aujourd'hui"
        sMsg(iLang, MSG.YESTERDAY) = "Hier"
        sMsg(iLang, MSG.LIVE) = "TV Direct"
        sMsg(iLang, MSG.CTRL_LB_SETUP_PLAYER) = "Lecteur"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TAB) = "Onglet"
        sMsg(iLang, MSG.CTRL_LB_TAB1_DATE) = "Date"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TABNAMES) = "Nom Onglets"
        sMsg(iLang, MSG.CTRL_LB_SETUP_DATESELECTOR1) = "Selecteur Date / Onglet 1"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELORGANIZE) = "Organisation Chaines"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELFILE) = "Fichier"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_CHANNEL) = "Nom"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TYPE) = "Type"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TAB) = "Onglet"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_DATE) = "Date"
        sMsg(iLang, MSG.MENU_MENU) = "Menu"
        sMsg(iLang, MSG.MENU_EXIT) = "Quitter"
        sMsg(iLang, MSG.MENU_ABOUT) = "A Propos ..."
        sMsg(iLang, MSG.MENU_SETUP) = "Config"
        sMsg(iLang, MSG.MENU_DEFAULT_PLAYER) = "Lecteur par Défaut"
        sMsg(iLang, MSG.MENU_LISTVIEWLARGEICON) = "Grande Icones"
        sMsg(iLang, MSG.MENU_LISTVIEWSMALLICON) = "Petite Icones"
        sMsg(iLang, MSG.MENU_LISTVIEWSLIST) = "Liste"
        sMsg(iLang, MSG.MENU_LISTVIEWSDETAILS) = "Details"
        sMsg(iLang, MSG.BT_SETUP_SELECT_COUNTRY) = "< Selectionnez un Pays ... >"
        sMsg(iLang, MSG.BT_SETUP_EDIT_START) = "Editer"
        sMsg(iLang, MSG.BT_SETUP_EDIT_END) = "Stop Edit"
        sMsg(iLang, MSG.BT_SETUP_CHANNELS) = "Chaines ..."
        sMsg(iLang, MSG.BT_SETUP_ITEM_PLAY) = "Lire"
        sMsg(iLang, MSG.BT_SETUP_ITEM_ADD) = "Ajout"
        sMsg(iLang, MSG.BT_SETUP_ITEM_UP) = "Haut"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DOWN) = "Bas"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DEL) = "Supp."
        sMsg(iLang, MSG.BT_SETUP_ITEM_CLEAR) = "Vider"
        sMsg(iLang, MSG.MSG_MSG_SAVE_CHANGES) = "Sauver modifications ?"

        ' ENG is the row that New and SetLang fall back to, so it is the language shown whenever a
        ' caller passes an invalid code to SetLang.
        iLang = LNG.ENG
        sMsg(iLang, MSG.LANGUAGE) = "English"
        sMsg(iLang, MSG.TODAY) = "Today"
        sMsg(iLang, MSG.YESTERDAY) = "Yesterday"
        sMsg(iLang, MSG.LIVE) = "Live TV"
        sMsg(iLang, MSG.CTRL_LB_SETUP_PLAYER) = "Player"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TAB) = "Tab"
        sMsg(iLang, MSG.CTRL_LB_TAB1_DATE) = "Date"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TABNAMES) = "Tabs Name"
        sMsg(iLang, MSG.CTRL_LB_SETUP_DATESELECTOR1) = "Date Selector / Tab1"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELORGANIZE) = "Channels organisation"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELFILE) = "File"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_CHANNEL) = "Name"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TYPE) = "Type"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TAB) = "Tab"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_DATE) = "Date"
        sMsg(iLang, MSG.MENU_MENU) = "Menu"
        sMsg(iLang, MSG.MENU_EXIT) = "Exit"
        sMsg(iLang, MSG.MENU_ABOUT) = "About ..."
        sMsg(iLang, MSG.MENU_SETUP) = "Setup"
        sMsg(iLang, MSG.MENU_DEFAULT_PLAYER) = "Default Player"
        sMsg(iLang, MSG.MENU_LISTVIEWLARGEICON) = "Large Icons"
        sMsg(iLang, MSG.MENU_LISTVIEWSMALLICON) = "Small Icons"
        sMsg(iLang, MSG.MENU_LISTVIEWSLIST) = "List"
        sMsg(iLang, MSG.MENU_LISTVIEWSDETAILS) = "Details"
        sMsg(iLang, MSG.BT_SETUP_SELECT_COUNTRY) = "< Select a Country ... >"
        sMsg(iLang, MSG.BT_SETUP_EDIT_START) = "Edit"
        sMsg(iLang, MSG.BT_SETUP_EDIT_END) = "End Edit"
        sMsg(iLang, MSG.BT_SETUP_CHANNELS) = "Channels ..."
        sMsg(iLang, MSG.BT_SETUP_ITEM_PLAY) = "Play"
        sMsg(iLang, MSG.BT_SETUP_ITEM_ADD) = "Add"
        sMsg(iLang, MSG.BT_SETUP_ITEM_UP) = "Up"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DOWN) = "Down"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DEL) = "Del"
        sMsg(iLang, MSG.BT_SETUP_ITEM_CLEAR) = "Clear"
        sMsg(iLang, MSG.MSG_MSG_SAVE_CHANGES) = "Save Changes ?"

        iLang = LNG.GREEK
        sMsg(iLang, MSG.LANGUAGE) = "Ελληνικά"
        sMsg(iLang, MSG.TODAY) = "Σήμερα"
        sMsg(iLang, MSG.YESTERDAY) = "Χθες"
        sMsg(iLang, MSG.LIVE) = "Live Τηλεόραση"
        sMsg(iLang, MSG.CTRL_LB_SETUP_PLAYER) = "Πρόγραμμα"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TAB) = "Καρτ."
        sMsg(iLang, MSG.CTRL_LB_TAB1_DATE) = "Ημερομ."
        sMsg(iLang, MSG.CTRL_LB_SETUP_TABNAMES) = "Όνομα καρτέλας"
        sMsg(iLang, MSG.CTRL_LB_SETUP_DATESELECTOR1) = "Επιλ. ημερομ./Καρτ.1"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELORGANIZE) = "Οργάνωση καναλιών"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELFILE) = "Αρχείο"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_CHANNEL) = "Όνομα"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TYPE) = "Τύπος"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TAB) = "Καρτέλα"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_DATE) = "Ημερομ."
        sMsg(iLang, MSG.MENU_MENU) = "Μενού"
        sMsg(iLang, MSG.MENU_EXIT) = "Έξοδος"
        sMsg(iLang, MSG.MENU_ABOUT) = "Σχετικά ..."
        sMsg(iLang, MSG.MENU_SETUP) = "Ρυθμίσεις"
        sMsg(iLang, MSG.MENU_DEFAULT_PLAYER) = "Προκαθορισμένος Πρόγραμμα"
        sMsg(iLang, MSG.MENU_LISTVIEWLARGEICON) = "Μεγάλα εικονίδια"
        sMsg(iLang, MSG.MENU_LISTVIEWSMALLICON) = "Μικρά εικονίδια"
        sMsg(iLang, MSG.MENU_LISTVIEWSLIST) = "Λίστα"
        sMsg(iLang, MSG.MENU_LISTVIEWSDETAILS) = "Λεπτομέρειες"
        sMsg(iLang, MSG.BT_SETUP_SELECT_COUNTRY) = "< Επιλέξτε Χώρα ... >"
        sMsg(iLang, MSG.BT_SETUP_EDIT_START) = "Επεξεργασία"
        sMsg(iLang, MSG.BT_SETUP_EDIT_END) = "Τέλος επεξ."
        sMsg(iLang, MSG.BT_SETUP_CHANNELS) = "Κανάλια..."
        sMsg(iLang, MSG.BT_SETUP_ITEM_PLAY) = "Παίξε"
        sMsg(iLang, MSG.BT_SETUP_ITEM_ADD) = "Προσθ."
        sMsg(iLang, MSG.BT_SETUP_ITEM_UP) = "Πάνω"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DOWN) = "Κάτω"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DEL) = "Διαγρ."
        sMsg(iLang, MSG.BT_SETUP_ITEM_CLEAR) = "Καθαρ."
        sMsg(iLang, MSG.MSG_MSG_SAVE_CHANGES) = "Αποθήκευση αλλαγών;"

        iLang = LNG.DANISH
        sMsg(iLang, MSG.LANGUAGE) = "Dansk"
        sMsg(iLang, MSG.TODAY) = "I dag"
        sMsg(iLang, MSG.YESTERDAY) = "I foregårs"
        sMsg(iLang, MSG.LIVE) = "Live TV"
        sMsg(iLang, MSG.CTRL_LB_SETUP_PLAYER) = "Player"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TAB) = "Tab"
        sMsg(iLang, MSG.CTRL_LB_TAB1_DATE) = "Dato"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TABNAMES) = "Tab Navn"
        sMsg(iLang, MSG.CTRL_LB_SETUP_DATESELECTOR1) = "Dato Valg / Tab1"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELORGANIZE) = "Kanal organisering"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELFILE) = "Fil"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_CHANNEL) = "Navn"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TYPE) = "Type"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TAB) = "Tab"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_DATE) = "Dato"
        sMsg(iLang, MSG.MENU_MENU) = "Menu"
        sMsg(iLang, MSG.MENU_EXIT) = "Afslut"
        sMsg(iLang, MSG.MENU_ABOUT) = "Om ..."
        sMsg(iLang, MSG.MENU_SETUP) = "Opsætning"
        sMsg(iLang, MSG.MENU_DEFAULT_PLAYER) = "Default Player"
        sMsg(iLang, MSG.MENU_LISTVIEWLARGEICON) = "Store Ikoner"
        sMsg(iLang, MSG.MENU_LISTVIEWSMALLICON) = "Små Ikoner"
        sMsg(iLang, MSG.MENU_LISTVIEWSLIST) = "Liste"
        sMsg(iLang, MSG.MENU_LISTVIEWSDETAILS) = "Detalier"
        sMsg(iLang, MSG.BT_SETUP_SELECT_COUNTRY) = "< Vælg et Land ... >"
        sMsg(iLang, MSG.BT_SETUP_EDIT_START) = "Rediger"
        sMsg(iLang, MSG.BT_SETUP_EDIT_END) = "Afslut redigering"
        sMsg(iLang, MSG.BT_SETUP_CHANNELS) = "Kanaler ..."
        sMsg(iLang, MSG.BT_SETUP_ITEM_PLAY) = "Afspil"
        sMsg(iLang, MSG.BT_SETUP_ITEM_ADD) = "Tilføj"
        sMsg(iLang, MSG.BT_SETUP_ITEM_UP) = "Op"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DOWN) = "Ned"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DEL) = "Slet"
        sMsg(iLang, MSG.BT_SETUP_ITEM_CLEAR) = "Fjern"
        sMsg(iLang, MSG.MSG_MSG_SAVE_CHANGES) = "Gem Ændringer?"

        iLang = LNG.ITALIAN
        sMsg(iLang, MSG.LANGUAGE) = "Italiano"
        sMsg(iLang, MSG.TODAY) = "Oggi"
        sMsg(iLang, MSG.YESTERDAY) = "Ieri"
        sMsg(iLang, MSG.LIVE) = "Live TV"
        sMsg(iLang, MSG.CTRL_LB_SETUP_PLAYER) = "Player"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TAB) = "Tab"
        sMsg(iLang, MSG.CTRL_LB_TAB1_DATE) = "Data"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TABNAMES) = "Nome Tab"
        sMsg(iLang, MSG.CTRL_LB_SETUP_DATESELECTOR1) = "Selettore data nel Tab1"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELORGANIZE) = "Organizzazione canali"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELFILE) = "Canali"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_CHANNEL) = "Nome"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TYPE) = "Tipologia"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TAB) = "Tab"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_DATE) = "Data"
        sMsg(iLang, MSG.MENU_MENU) = "Menu"
        sMsg(iLang, MSG.MENU_EXIT) = "Esci"
        sMsg(iLang, MSG.MENU_ABOUT) = "Info..."
        sMsg(iLang, MSG.MENU_SETUP) = "Impostazioni"
        sMsg(iLang, MSG.MENU_DEFAULT_PLAYER) = "Player Predefinito"
        sMsg(iLang, MSG.MENU_LISTVIEWLARGEICON) = "Icone Grandi"
        sMsg(iLang, MSG.MENU_LISTVIEWSMALLICON) = "Icone Piccole"
        sMsg(iLang, MSG.MENU_LISTVIEWSLIST) = "Elenco"
        sMsg(iLang, MSG.MENU_LISTVIEWSDETAILS) = "Dettagli"
        sMsg(iLang, MSG.BT_SETUP_SELECT_COUNTRY) = "< Seleziona un Paese ... >"
        sMsg(iLang, MSG.BT_SETUP_EDIT_START) = "Modifica"
        sMsg(iLang, MSG.BT_SETUP_EDIT_END) = "Fine Modifica"
        sMsg(iLang, MSG.BT_SETUP_CHANNELS) = "Canali ..."
        sMsg(iLang, MSG.BT_SETUP_ITEM_PLAY) = "Play"
        sMsg(iLang, MSG.BT_SETUP_ITEM_ADD) = "Aggiungi"
        sMsg(iLang, MSG.BT_SETUP_ITEM_UP) = "Sopra"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DOWN) = "Sotto"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DEL) = "Elimina"
        sMsg(iLang, MSG.BT_SETUP_ITEM_CLEAR) = "Svuota"
        sMsg(iLang, MSG.MSG_MSG_SAVE_CHANGES) = "Salvare i cambiamenti?"

        iLang = LNG.PORTUGUESE
        sMsg(iLang, MSG.LANGUAGE) = "Portugues"
        sMsg(iLang, MSG.TODAY) = "Hoje"
        sMsg(iLang, MSG.YESTERDAY) = "Ontem"
        sMsg(iLang, MSG.LIVE) = "Tv em Directo"
        sMsg(iLang, MSG.CTRL_LB_SETUP_PLAYER) = "Reprodutor"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TAB) = "Separ."
        sMsg(iLang, MSG.CTRL_LB_TAB1_DATE) = "Data"
        sMsg(iLang, MSG.CTRL_LB_SETUP_TABNAMES) = "Nome para Separador"
        sMsg(iLang, MSG.CTRL_LB_SETUP_DATESELECTOR1) = "Escolher Data / Separador1"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELORGANIZE) = "Organizador de Canais"
        sMsg(iLang, MSG.CTRL_LB_SETUP_CHANNELFILE) = "Ficheiro"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_CHANNEL) = "Nome"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TYPE) = "Tipo"
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_TAB) = "Sep."
        sMsg(iLang, MSG.CTRL_TVLISTCOLUMN_DATE) = "Data"
        sMsg(iLang, MSG.MENU_MENU) = "Menu"
        sMsg(iLang, MSG.MENU_EXIT) = "Sair"
        sMsg(iLang, MSG.MENU_ABOUT) = "Sobre ..."
        sMsg(iLang, MSG.MENU_SETUP) = "Instalação"
        sMsg(iLang, MSG.MENU_DEFAULT_PLAYER) = "Leitor Predefinido"
        sMsg(iLang, MSG.MENU_LISTVIEWLARGEICON) = "Icones Grandes"
        sMsg(iLang, MSG.MENU_LISTVIEWSMALLICON) = "Icones Pequenos"
        sMsg(iLang, MSG.MENU_LISTVIEWSLIST) = "Lista"
        sMsg(iLang, MSG.MENU_LISTVIEWSDETAILS) = "Detalhes"
        sMsg(iLang, MSG.BT_SETUP_SELECT_COUNTRY) = "< Selecione um País ... >"
        sMsg(iLang, MSG.BT_SETUP_EDIT_START) = "Editar"
        sMsg(iLang, MSG.BT_SETUP_EDIT_END) = "Finalizar Editar"
        sMsg(iLang, MSG.BT_SETUP_CHANNELS) = "Canais ..."
        sMsg(iLang, MSG.BT_SETUP_ITEM_PLAY) = "Reprod."
        sMsg(iLang, MSG.BT_SETUP_ITEM_ADD) = "Addic."
        sMsg(iLang, MSG.BT_SETUP_ITEM_UP) = "Cima"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DOWN) = "Baixo"
        sMsg(iLang, MSG.BT_SETUP_ITEM_DEL) = "Apagar"
        sMsg(iLang, MSG.BT_SETUP_ITEM_CLEAR) = "A.Tudo"
        sMsg(iLang, MSG.MSG_MSG_SAVE_CHANGES) = "Guardar Mudancas ?"
    End Sub


    ''' <summary>
    ''' Looks up the instance's current language. For example, with iLng=FRA(2),
    ''' GetMessage(MSG.TODAY) reads sMsg(2, 2) and returns "Aujourd'hui". idMsg is not checked: 0 or
    ''' MSGSIZE give Nothing, and a negative value or one above 36 throws IndexOutOfRangeException.
    ''' </summary>
    Public Function GetMessage(ByVal idMsg As Integer) As String
        Return sMsg(iLng, idMsg)
    End Function
    ''' <summary>
    ''' Reads a named language without changing the instance language. Unlike SetLang, it uses _iLng
    ''' as given: LNGSTART or LNGSIZE yield Nothing, and values outside 0..7 throw.
    ''' </summary>
    Public Function GetMessage(ByVal _iLng As Integer, ByVal idMsg As Integer) As String
        Return sMsg(_iLng, idMsg)
    End Function

End Class
