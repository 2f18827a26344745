''' <summary>
''' Holds the program's shared state and fixed tables in one Visual Basic module, so its Public
''' members exist once per run and any code can reach them without qualification. It keeps the
''' current selections: system type, calling mode, article, COM port, language and file paths. It
''' also keeps the status flags for uploads and downloads, the protocol's command characters and
''' control codes, the character offsets and widths of record fields, and capacity limits per
''' article. Two typed datasets, one for names and one for passwords, are created here, and a view
''' and a typed table are taken from each while the module initializes, so those fields must keep
''' their declaration order. The Text arrays supply the user-facing strings, one entry per language,
''' in the order that Language indexes.
''' </summary>
Module PublicVar

    ''' <summary>
    ''' Starts False, and being a module field it keeps whatever value the last assignment left
    ''' until some code sets it again, so every download path that reads it sees the most recent
    ''' choice rather than a per-operation default.
    ''' </summary>
    Public MultiDownload As Boolean = False       'False se è stato premuto Download, True se si è premuto Advanced Download

    ''' <summary>
    ''' With no initializer it starts at 0, which is COMELBUS, before any selection is made.
    ''' </summary>
    Public SysType As Byte 'Tipo di impianto (0 = Comelbus; 1 = Simplebus; 2 = SimplebusTOP)

    ''' <summary>
    ''' No initializer, so it reads 0, the value of STANDARD, until assigned; the calling-mode
    ''' constants run from 0 to 6, which a Byte holds without overflow.
    ''' </summary>
    Public SysMode As Byte

    ''' <summary>
    ''' A Byte, so the index ranges over 0 to 255; the explicit = 0 gives the same starting value a
    ''' Byte would have with no initializer at all.
    ''' </summary>
    Public Ind232 As Byte = 0            'Indice della scheda 232 (la prima è 0, la seconda è 1...)

    ''' <summary>
    ''' A Byte, so port numbers above 255 cannot be stored; it starts at 1.
    ''' </summary>
    Public COMPort As Byte = 1

    ''' <summary>
    ''' Starts at 0, the Italian entry of each Text array. Values above 10 fall outside the arrays.
    ''' </summary>
    Public Language As Byte = 0

    ''' <summary>
    ''' Any test for "not opened yet" must compare against this exact literal, and a real path that
    ''' happened to equal it would be taken as unopened; assigning Nothing or an empty string
    ''' instead would no longer match the marker.
    ''' </summary>
    Public XMLPath As String = "NotAValidPath"    'Percorso del file XML (se inizializzato a "NotAValidPath" non è ancora stato aperto)

    ''' <summary>
    ''' Starts with the same "NotAValidPath" marker as XMLPath; a test for "not opened yet" must
    ''' spell it exactly.
    ''' </summary>
    Public XMLPwdPath As String = "NotAValidPath"

    ''' <summary>
    ''' Starts at 0, which is the first article of whichever list SysType selects.
    ''' </summary>
    Public Articolo As Byte    'articolo

    ''' <summary>
    ''' Starts False; it is a single flag for the whole run, not one per dataset, even though two
    ''' datasets, dsName and dsPwd, are declared further down.
    ''' </summary>
    Public dsChanged As Boolean = False

    ''' <summary>
    ''' A Byte, range 0 to 255; it starts at 0.
    ''' </summary>
    Public MaxCaratteri As Byte   'Numero max di caratteri

    ''' <summary>
    ''' A Byte like MaxCaratteri, so its range is 0 to 255; with no initializer it reads 0 until
    ''' some code assigns a limit.
    ''' </summary>
    Public MaxChPwd As Byte   'Numero max di caratteri nella charlist

    ''' <summary>
    ''' A Short holds up to 32767, so any of the MaxNomi constants fits; it reads 0 until assigned.
    ''' </summary>
    Public MaxNOMI As Short

    ''' <summary>
    ''' Room for MaxPwd3360 = 6000; it reads 0 until assigned.
    ''' </summary>
    Public MaxPassword As Short

    ''' <summary>
    ''' Room for MaxCodiceComelbus = 9999.
    ''' </summary>
    Public MaxCodice As Short

    ''' <summary>
    ''' A Short with room for both MaxPlotSimplebus = 500 and MaxPlotComelbus = 99; with no
    ''' initializer it reads 0 until one of them is assigned.
    ''' </summary>
    Public MaxPlot As Short

    ''' <summary>
    ''' Starts False, and nothing in this module resets it, so code that runs more than one upload
    ''' in a session has to clear it before relying on it again.
    ''' </summary>
    Public UpldSuccTerm As Boolean = False    'Upload terminato

    ''' <summary>
    ''' Starts False; it is a Boolean flag and has no numeric link to the ETX constant (3) declared
    ''' with the control codes below.
    ''' </summary>
    Public EndTX As Boolean = False

    ''' <summary>
    ''' CStr(1) is the one-character string "1", character code 49, not the control byte 1. CMD_DWNL
    ''' through CMD_UPLwthCANC are the digit characters "1" to "9".
    ''' </summary>
    Public CMD_DWNL As String = CStr(1)

    ''' <summary>
    ''' The character "2" (code 50), not the STX control value 2 declared below; sending this string
    ''' puts a printable digit on the line.
    ''' </summary>
    Public CMD_NOME As String = CStr(2)

    ''' <summary>
    ''' CMD_FINE is the character "3", which is not the same as ETX = 3 below.
    ''' </summary>
    Public CMD_FINE As String = CStr(3)

    ''' <summary>
    ''' The character "4", code 52. Like every CMD_ field here it is a Public variable, not a Const,
    ''' so any code can reassign it for the rest of the run.
    ''' </summary>
    Public CMD_NoNOME As String = CStr(4)

    ''' <summary>
    ''' The character "5", code 53. CStr runs during module initialization, so these digit strings
    ''' exist as soon as any member of the module is first used.
    ''' </summary>
    Public CMD_UPL As String = CStr(5)

    ''' <summary>
    ''' CMD_ChSTAND is the character "6" (code 54), while ACK is the integer 6. A comparison that
    ''' mixes the two never matches.
    ''' </summary>
    Public CMD_ChSTAND As String = CStr(6)

    ''' <summary>
    ''' The character "7" (code 55), whereas NACK is the Integer 7; a received byte must be compared
    ''' with the matching form, character or number, to match.
    ''' </summary>
    Public CMD_ChCodIndNOME As String = CStr(7)

    ''' <summary>
    ''' The character "8" (code 56), not the NoEMPTY value 8 declared with the control codes.
    ''' </summary>
    Public CMD_ChCodIndNoNOME As String = CStr(8)

    ''' <summary>
    ''' The character "9" (code 57), not the NoEMPTY2 value 9; this is the last of the digit
    ''' commands, and the letter commands follow.
    ''' </summary>
    Public CMD_UPLwthCANC As String = CStr(9)

    ''' <summary>
    ''' "G" and "H" are also the values of CMD_UPL_PWD and CMD_UPL_PWDwthCANC. Every letter from "G"
    ''' to "J" and from "N" to "P" is assigned twice in this list, so no single table can map a
    ''' received letter back to one command name.
    ''' </summary>
    Public CMD_ChCodIndAlfanumNOME As String = "G"

    ''' <summary>
    ''' Same "H" as CMD_UPL_PWDwthCANC further down, so a received "H" alone does not tell which of
    ''' the two commands was meant.
    ''' </summary>
    Public CMD_ChCodIndAlfanumNoNOME As String = "H"

    ''' <summary>
    ''' Same "I" as CMD_DWNL_ADV; the Immotec pair "I" and "J" continues the order of calling modes
    ''' CODICE_INDNomeImmotec and CODICE_StandardImmotec.
    ''' </summary>
    Public CMD_ChCodIndImmotec As String = "I"

    ''' <summary>
    ''' Same "J" as CMD_WELCOME_MSG, so code telling these apart has to rely on context, such as
    ''' SysType or the step in progress, rather than the letter.
    ''' </summary>
    Public CMD_ChStandardImmotec As String = "J"

    ''' <summary>
    ''' The seven _Top commands "N" to "T" follow the order of the seven non-Top ones: CMD_ChSTAND,
    ''' CMD_ChCodIndNOME, CMD_ChCodIndNoNOME, the two Alfanum commands, then the two Immotec ones.
    ''' </summary>
    Public CMD_ChSTAND_Top As String = "N"

    ''' <summary>
    ''' Same "O" as CMD_FINDNAME_8PT_MSG.
    ''' </summary>
    Public CMD_ChCodIndNOME_Top As String = "O"

    ''' <summary>
    ''' Same "P" as CMD_FINDNAME_14PT_MSG.
    ''' </summary>
    Public CMD_ChCodIndNoNOME_Top As String = "P"

    ''' <summary>
    ''' "Q" through "T" each appear only once in this list, so the last four Top commands, unlike
    ''' "N" to "P", cannot collide with another command.
    ''' </summary>
    Public CMD_ChCodIndAlfanumNOME_Top As String = "Q"

    ''' <summary>
    ''' "R", used by no other command here.
    ''' </summary>
    Public CMD_ChCodIndAlfanumNoNOME_Top As String = "R"

    ''' <summary>
    ''' "S", used by no other command here; it is the Top counterpart of CMD_ChCodIndImmotec "I".
    ''' </summary>
    Public CMD_ChCodIndImmotec_Top As String = "S"

    ''' <summary>
    ''' "T", the last letter used by any command in this module.
    ''' </summary>
    Public CMD_ChStandardImmotec_Top As String = "T"

    ''' <summary>
    ''' "A" and "B", next, form a pair whose names echo the DIGIT4 and DIGIT6 constants; neither
    ''' letter is used by any other command.
    ''' </summary>
    Public CMD_Ch4DIGIT As String = "A"

    ''' <summary>
    ''' "B", used once in this list.
    ''' </summary>
    Public CMD_Ch6DIGIT As String = "B"

    ''' <summary>
    ''' "C", used by no other command here.
    ''' </summary>
    Public CMD_INITRUBRIC As String = "C"

    ''' <summary>
    ''' "D", used by no other command here; its name pairs it with the password table rather than
    ''' the names table.
    ''' </summary>
    Public CMD_INITPASSWORD As String = "D"

    ''' <summary>
    ''' "E", used once; the letters "A" to "F" are each assigned to a single command.
    ''' </summary>
    Public CMD_DWNL_PWD As String = "E"

    ''' <summary>
    ''' "F", used once in this list.
    ''' </summary>
    Public CMD_PWD As String = "F"

    ''' <summary>
    ''' Same character as CMD_ChCodIndAlfanumNOME. The next one, "H", is the same as
    ''' CMD_ChCodIndAlfanumNoNOME.
    ''' </summary>
    Public CMD_UPL_PWD As String = "G"

    ''' <summary>
    ''' "H", shared with CMD_ChCodIndAlfanumNoNOME; the pair CMD_UPL_PWD and this one mirrors
    ''' CMD_UPL and CMD_UPLwthCANC, whose values are digits instead.
    ''' </summary>
    Public CMD_UPL_PWDwthCANC As String = "H"

    ''' <summary>
    ''' "I" is also CMD_ChCodIndImmotec, and the next one, "J", is also CMD_ChStandardImmotec.
    ''' </summary>
    Public CMD_DWNL_ADV As String = "I"

    ''' <summary>
    ''' Same "J" as CMD_ChStandardImmotec.
    ''' </summary>
    Public CMD_WELCOME_MSG As String = "J"

    ''' <summary>
    ''' The message commands run in 8PT and 14PT pairs: "K" and "L" for insert code, "M" and "N" for
    ''' scroll names, "O" and "P" for find name.
    ''' </summary>
    Public CMD_INSCODE_8PT_MSG As String = "K"

    ''' <summary>
    ''' "L", the 14PT partner of "K"; both letters are used only once in this list.
    ''' </summary>
    Public CMD_INSCODE_14PT_MSG As String = "L"

    ''' <summary>
    ''' "M", used only by this command; its 14PT partner "N" is shared with CMD_ChSTAND_Top.
    ''' </summary>
    Public CMD_SCROLLNAMES_8PT_MSG As String = "M"

    ''' <summary>
    ''' "N" here, and "O" and "P" after it, repeat CMD_ChSTAND_Top, CMD_ChCodIndNOME_Top and
    ''' CMD_ChCodIndNoNOME_Top.
    ''' </summary>
    Public CMD_SCROLLNAMES_14PT_MSG As String = "N"

    ''' <summary>
    ''' Same "O" as CMD_ChCodIndNOME_Top.
    ''' </summary>
    Public CMD_FINDNAME_8PT_MSG As String = "O"

    ''' <summary>
    ''' Same "P" as CMD_ChCodIndNoNOME_Top; this is the last command letter assigned twice.
    ''' </summary>
    Public CMD_FINDNAME_14PT_MSG As String = "P"

    ''' <summary>
    ''' Each position matches a Simplebus article constant, from Art3340_3342 = 0 to Art3070_B = 8
    ''' for "Art. 3070B". Inserting or reordering an entry breaks that match.
    ''' </summary>
    Public ComboSimplebus() As String = {"Art. 3340 - 3342", "Art. 3042", "Art. 3072/A", _
                                        "Art. 3070/A", "Art. 1998/A", "Art. 3360", "Art. 3451", "Art. 3072B", "Art. 3070B"}

    ''' <summary>
    ''' Positions match Art3350_3352 = 0, Art3142_6D = 1 and Art3172 = 2.
    ''' </summary>
    Public ComboComelbus() As String = {"Art. 3350 - 3352", "Art. 3142/6D", "Art. 3172"}

    ''' <summary>
    ''' Only position 0 matches an article constant (Art3340_3342_AlfaNum). "Art. 3360" is at 1 here
    ''' but Art3360 is 5, so an index into this list is not an Art value.
    ''' </summary>
    Public ComboSimplebusAlfaNum() As String = {"Art. 3340 - 3342", "Art. 3360"}

    ''' <summary>
    ''' Same rule as the alphanumeric list: "Art. 3360" at 1 and "Art. 3451" at 2 differ from
    ''' Art3360 = 5 and Art3451 = 6.
    ''' </summary>
    Public ComboSimplebusImmotec() As String = {"Art. 3340 - 3342", "Art. 3360", "Art. 3451"}

    ''' <summary>
    ''' This list has no "Art. 3042", so from index 1 on each entry sits one below its Art constant.
    ''' For example "Art. 3360" is at 4 here against Art3360 = 5, and "Art. 3070B" is at 7 against
    ''' Art3070_B = 8.
    ''' </summary>
    Public ComboSimplebusTop() As String = {"Art. 3340 - 3342", "Art. 3072/A", _
                                        "Art. 3070/A", "Art. 1998/A TOP", "Art. 3360", "Art. 3451", "Art. 3072B", "Art. 3070B"}

    ''''CONSTANTS'''''''''''''''''''''

    Public Const MAX_DIM_TRAMA_1249 As Integer = 100

    ''' <summary>
    ''' SysType is a Byte while these are Integer constants, so a comparison widens the Byte first;
    ''' the values 0 to 2 compare equal as expected.
    ''' </summary>
    Public Const COMELBUS As Integer = 0

    ''' <summary>
    ''' The three system types are consecutive, 0, 1 and 2, which lets them be used as indexes into
    ''' a three-entry list.
    ''' </summary>
    Public Const SIMPLEBUS As Integer = 1

    ''' <summary>
    ''' The highest system type; a SysType of 3 or more matches none of the three constants, so a
    ''' Select Case over them would fall through to its Else branch.
    ''' </summary>
    Public Const SIMPLEBUS_TOP As Integer = 2

    ''' <summary>
    ''' DIGIT4/DIGIT6 have the same values, 0 and 1, as CODICE_4DIGIT/CODICE_6DIGIT below. If values
    ''' from one pair are compared with the other, both pairs must keep equal values.
    ''' </summary>
    Public Const DIGIT4 As Integer = 0

    ''' <summary>
    ''' Equal to CODICE_6DIGIT; see the note on DIGIT4.
    ''' </summary>
    Public Const DIGIT6 As Integer = 1

    ''' <summary>
    ''' Calling modes 0 to 6. Both sets of mode commands, CMD_ChSTAND to CMD_ChStandardImmotec and
    ''' CMD_ChSTAND_Top to CMD_ChStandardImmotec_Top, are listed in this same order.
    ''' </summary>
    Public Const STANDARD As Integer = 0

    ''' <summary>
    ''' The calling-mode constants are consecutive from 0, so each can index a list of seven mode
    ''' labels or commands in this order.
    ''' </summary>
    Public Const CODICE_INDNome As Integer = 1

    ''' <summary>
    ''' Mode 2; its command characters are CMD_ChCodIndNoNOME "8" and CMD_ChCodIndNoNOME_Top "P".
    ''' </summary>
    Public Const CODICE_INDNoNome As Integer = 2

    ''' <summary>
    ''' Mode 3; its command characters are CMD_ChCodIndAlfanumNOME "G" and
    ''' CMD_ChCodIndAlfanumNOME_Top "Q".
    ''' </summary>
    Public Const CODICE_INDNomeAlfaNum As Integer = 3

    ''' <summary>
    ''' Mode 4; its command characters are CMD_ChCodIndAlfanumNoNOME "H" and
    ''' CMD_ChCodIndAlfanumNoNOME_Top "R".
    ''' </summary>
    Public Const CODICE_INDNoNomeAlfaNum As Integer = 4

    ''' <summary>
    ''' Mode 5; its command characters are CMD_ChCodIndImmotec "I" and CMD_ChCodIndImmotec_Top "S".
    ''' </summary>
    Public Const CODICE_INDNomeImmotec As Integer = 5

    ''' <summary>
    ''' Mode 6, the last; its command characters are CMD_ChStandardImmotec "J" and
    ''' CMD_ChStandardImmotec_Top "T".
    ''' </summary>
    Public Const CODICE_StandardImmotec As Integer = 6

    ''' <summary>
    ''' Shares the value 0 with STANDARD and COMELBUS as well as DIGIT4, so a bare 0 only has
    ''' meaning through the variable it is stored in.
    ''' </summary>
    Public Const CODICE_4DIGIT As Integer = 0

    ''' <summary>
    ''' Equal to DIGIT6 and also to CODICE_INDNome and SIMPLEBUS.
    ''' </summary>
    Public Const CODICE_6DIGIT As Integer = 1

    ''' <summary>
    ''' With deletion is 1 and without is 0; the two names differ only by the letter o.
    ''' </summary>
    Public Const UPLwthCANC As Integer = 1

    ''' <summary>
    ''' Equal to the Byte default, so an UplMode that was never assigned selects the
    ''' without-deletion upload.
    ''' </summary>
    Public Const UPLwthoCANC As Integer = 0

    ''' <summary>
    ''' An ordinary Integer marker of -1, unrelated to Nothing and DBNull.Value. It can only mean
    ''' "none" where a valid value is never negative.
    ''' </summary>
    Public Const NULL As Integer = -1

    ''' <summary>
    ''' Name capacities per article. The largest, 4000 for MaxNomi3451, fits the Short MaxNOMI,
    ''' whose top is 32767.
    ''' </summary>
    Public Const MaxNomiSimple As Integer = 1200

    ''' <summary>
    ''' Name capacities run from 999 (MaxNomi3072) to 4000 (MaxNomi3451); each fits the Short
    ''' MaxNOMI.
    ''' </summary>
    Public Const MaxNomi3340 As Integer = 1100

    ''' <summary>
    ''' 3500 names for article 3360, whose password capacity, MaxPwd3360, is 6000.
    ''' </summary>
    Public Const MaxNomi3360 As Integer = 3500

    ''' <summary>
    ''' Same capacity, 1500, as MaxNomi3070, MaxNomi3142 and MaxNomi3172.
    ''' </summary>
    Public Const MaxNomi1998A As Integer = 1500

    ''' <summary>
    ''' 1500, equal to MaxNomi1998A.
    ''' </summary>
    Public Const MaxNomi3070 As Integer = 1500

    ''' <summary>
    ''' 999, the smallest name capacity in the module and the only one below 1000.
    ''' </summary>
    Public Const MaxNomi3072 As Integer = 999

    ''' <summary>
    ''' 1000 names for the B model of 3070, against 1500 for MaxNomi3070.
    ''' </summary>
    Public Const MaxNomi3070B As Integer = 1000

    ''' <summary>
    ''' 1400 names for the B model of 3072, against 999 for MaxNomi3072.
    ''' </summary>
    Public Const MaxNomi3072B As Integer = 1400

    ''' <summary>
    ''' Password capacity for 3360. It fits the Short MaxPassword.
    ''' </summary>
    Public Const MaxPwd3360 As Integer = 6000

    ''' <summary>
    ''' Not initialized, so each limit reads 0 until assigned.
    ''' </summary>
    Public MaxLenFirstRow_InsCodeMsg As Integer

    ''' <summary>
    ''' Second-row limit of the insert-code message; like the other MaxLen fields it has no
    ''' initializer and reads 0 until assigned.
    ''' </summary>
    Public MaxLenSecondRow_InsCodeMsg As Integer

    ''' <summary>
    ''' Whole-message limit for the insert-code message, separate from the two per-row limits above
    ''' it.
    ''' </summary>
    Public MaxLen_InsCodeMsg As Integer

    ''' <summary>
    ''' The scroll-names group repeats the same three limits: first row, second row, whole message.
    ''' </summary>
    Public MaxLenFirstRow_ScrollNamesMsg As Integer

    ''' <summary>
    ''' Second-row limit for the scroll-names message; reads 0 until assigned.
    ''' </summary>
    Public MaxLenSecondRow_ScrollNamesMsg As Integer

    ''' <summary>
    ''' Whole-message limit for the scroll-names message; reads 0 until assigned.
    ''' </summary>
    Public MaxLen_ScrollNamesMsg As Integer

    ''' <summary>
    ''' The find-names group is the third set of three limits, laid out like the other two.
    ''' </summary>
    Public MaxLenFirstRow_FindNamesMsg As Integer

    ''' <summary>
    ''' Second-row limit for the find-names message; reads 0 until assigned.
    ''' </summary>
    Public MaxLenSecondRow_FindNamesMsg As Integer

    ''' <summary>
    ''' Whole-message limit for the find-names message; reads 0 until assigned.
    ''' </summary>
    Public MaxLen_FindNamesMsg As Integer

    ''' <summary>
    ''' No initializer, so it reads False until some code sets it.
    ''' </summary>
    Public LoadingFile As Boolean

    ''' <summary>
    ''' 4000, the largest name capacity here; it is still under the 32767 top of the Short MaxNOMI.
    ''' </summary>
    Public Const MaxNomi3451 As Integer = 4000

    ''' <summary>
    ''' 4000 passwords for 3451, fewer than the 6000 of MaxPwd3360; both fit the Short MaxPassword.
    ''' </summary>
    Public Const MaxPwd3451 As Integer = 4000

    ''' <summary>
    ''' 1984 names for the Comelbus article 3350/3352, the first entry of ComboComelbus.
    ''' </summary>
    Public Const MaxNomi3350 As Integer = 1984

    ''' <summary>
    ''' 1500 for Comelbus 3142, equal to MaxNomi3172 below.
    ''' </summary>
    Public Const MaxNomi3142 As Integer = 1500

    ''' <summary>
    ''' 1500 for Comelbus 3172, the last entry of ComboComelbus.
    ''' </summary>
    Public Const MaxNomi3172 As Integer = 1500

    ''' <summary>
    ''' 240 is also written into every translation of Text82; changing this limit without those
    ''' messages leaves them stating the old number. It fits the three characters of CodeLenght.
    ''' </summary>
    Public Const MaxCodiceSimple As Integer = 240

    ''' <summary>
    ''' 9999 is also written into Text100, and it fills the four characters of CodeLenghtComelbus.
    ''' </summary>
    Public Const MaxCodiceComelbus As Integer = 9999

    ''' <summary>
    ''' 500 is also written into Text161 and fits the three characters of PlotSbLenght. The 99 of
    ''' MaxPlotComelbus, next, appears in Text101 and fills the two characters of PlotLenght.
    ''' </summary>
    Public Const MaxPlotSimplebus As Integer = 500

    ''' <summary>
    ''' Fits the Short MaxPlot, as MaxPlotSimplebus does.
    ''' </summary>
    Public Const MaxPlotComelbus As Integer = 99

    ''' <summary>
    ''' SUB_FINE_UPLD = 1 is an end of upload, not an error. A result other than SUB_OK is therefore
    ''' not always a failure; the errors are 2 and 3.
    ''' </summary>
    Public Const SUB_OK As Integer = 0     'esito positivo

    ''' <summary>
    ''' Code that only tests for SUB_OK would treat this normal end of upload as an error; it needs
    ''' its own branch.
    ''' </summary>
    Public Const SUB_FINE_UPLD As Integer = 1      'fine upload

    ''' <summary>
    ''' A serial failure, kept apart from SUB_ERR_INS so that callers can report a line problem
    ''' separately from an insertion problem.
    ''' </summary>
    Public Const SUB_ERR_SER As Integer = 2      'errore seriale

    ''' <summary>
    ''' The highest result code; the four SUB_ values are consecutive, 0 to 3.
    ''' </summary>
    Public Const SUB_ERR_INS As Integer = 3      'errore inserimento

    ''' <summary>
    ''' STX, ETX and ACK carry the ASCII control codes 2, 3 and 6. NACK = 7, NoEMPTY = 8 and
    ''' NoEMPTY2 = 9 are this protocol's own values, and NACK is not the ASCII NAK (21). These must
    ''' not be swapped for standard control-character constants.
    ''' </summary>
    Public Const ACK As Integer = 6 'ACK (6)

    ''' <summary>
    ''' ASCII end-of-text, distinct from the character "3" in CMD_FINE.
    ''' </summary>
    Public Const ETX As Integer = 3 'ETX (3)

    ''' <summary>
    ''' 7 is ASCII BEL, not a negative acknowledgement, so only this protocol gives 7 that meaning.
    ''' </summary>
    Public Const NACK As Integer = 7 'NACK (7)

    ''' <summary>
    ''' Shares the value 8 with the character code of no command here; CMD_ChCodIndNoNOME is the
    ''' character "8", code 56, not 8.
    ''' </summary>
    Public Const NoEMPTY As Integer = 8 'NoEMPTY (8)

    ''' <summary>
    ''' 9 is the ASCII tab code; in this protocol it is a second not-empty reply, apart from
    ''' NoEMPTY.
    ''' </summary>
    Public Const NoEMPTY2 As Integer = 9 'NoEMPTY2 (9)

    ''' <summary>
    ''' ASCII start-of-text, distinct from the character "2" in CMD_NOME.
    ''' </summary>
    Public Const STX As Integer = 2  'STX(2)

    ''''''''''''''''''''''''''''''''''''''''''''' ARTICOLI SIMPLEBUS '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Const Art3340_3342 As Integer = 0

    ''' <summary>
    ''' Each Simplebus Art value is the index of its entry in ComboSimplebus; Art3340_3342, just
    ''' above, is 0.
    ''' </summary>
    Public Const Art3042 As Integer = 1

    ''' <summary>
    ''' Index 2 in ComboSimplebus is "Art. 3072/A"; in ComboSimplebusTop that label sits at 1.
    ''' </summary>
    Public Const Art3072_A As Integer = 2

    ''' <summary>
    ''' Index 3, "Art. 3070/A"; in ComboSimplebusTop it sits at 2.
    ''' </summary>
    Public Const Art3070_A As Integer = 3

    ''' <summary>
    ''' Index 4, "Art. 1998/A"; ComboSimplebusTop lists it at 3 as "Art. 1998/A TOP".
    ''' </summary>
    Public Const Art1998_A As Integer = 4

    ''' <summary>
    ''' Index 5 in ComboSimplebus; "Art. 3360" is at 1 in the AlfaNum and Immotec lists and at 4 in
    ''' the Top list.
    ''' </summary>
    Public Const Art3360 As Integer = 5

    ''' <summary>
    ''' Index 6 in ComboSimplebus; "Art. 3451" is at 2 in ComboSimplebusImmotec and at 5 in
    ''' ComboSimplebusTop.
    ''' </summary>
    Public Const Art3451 As Integer = 6

    ''' <summary>
    ''' Index 7, "Art. 3072B"; in ComboSimplebusTop it sits at 6.
    ''' </summary>
    Public Const Art3072_B As Integer = 7

    ''' <summary>
    ''' The highest Simplebus article value, equal to the last index of the nine-entry
    ''' ComboSimplebus.
    ''' </summary>
    Public Const Art3070_B As Integer = 8

    ''''''''''''''''''''''''''''''''''''''''''''' ARTICOLI COMELBUS ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Const Art3350_3352 As Integer = 0

    ''' <summary>
    ''' The Comelbus values 0 to 2 repeat the Simplebus ones, so an Articolo value only has a
    ''' meaning together with SysType. For example 0 is "Art. 3340 - 3342" in ComboSimplebus but
    ''' "Art. 3350 - 3352" in ComboComelbus.
    ''' </summary>
    Public Const Art3142_6D As Integer = 1

    ''' <summary>
    ''' The highest Comelbus article value, the last index of the three-entry ComboComelbus.
    ''' </summary>
    Public Const Art3172 As Integer = 2

    ' tipi articolo alfanumerico
    Public Const Art3340_3342_AlfaNum As Integer = 0

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Const CodeLenght As Integer = 3

    ''' <summary>
    ''' One character longer than the Simplebus CodeLenght, because MaxCodiceComelbus reaches 9999.
    ''' </summary>
    Public Const CodeLenghtComelbus As Integer = 4

    ''' <summary>
    ''' Two characters, enough for MaxPlotComelbus = 99 and equal to LenPlot.
    ''' </summary>
    Public Const PlotLenght As Integer = 2

    ''' <summary>
    ''' The name field holds 18 characters in the Simplebus layout, the limit that Text97 states;
    ''' Text104 states 16 instead.
    ''' </summary>
    Public Const NameLenght As Integer = 18

    ''' <summary>
    ''' Six characters, the limit stated in Text76; the Immotec indirect code is one shorter,
    ''' CodeIndLenghtImmotec = 5.
    ''' </summary>
    Public Const CodeIndLenght As Integer = 6

    ''' <summary>
    ''' Simplebus offsets: the code starts at 3 and runs for CodeLenght 3 (3 to 5). The name runs
    ''' for NameLenght 18 from 6 (6 to 23). EndNamePos = 6 + 18 = 24.
    ''' </summary>
    Public Const StartNamePos As Integer = 6

    ''' <summary>
    ''' Both layouts put the code at 3, so positions 0 to 2 come before the code in each.
    ''' </summary>
    Public Const StartCodePos As Integer = 3

    ''' <summary>
    ''' Comelbus offsets: the code runs from 3 for 4 characters (3 to 6) and the plot from 7 for
    ''' PlotLenght 2 (7 to 8), so the name starts at 7 + 2 = 9.
    ''' </summary>
    Public Const StartNamePosComelbus As Integer = 9

    ''' <summary>
    ''' Equal to StartCodePos; only the code width differs, 4 here against 3.
    ''' </summary>
    Public Const StartCodePosComelbus As Integer = 3

    ''' <summary>
    ''' The indirect code starts at EndNamePos: 24 to 29 for CodeIndLenght 6. The next field is
    ''' StartPlotSbPos = 24 + 6 = 30. These offsets are literals, so changing a length does not move
    ''' the fields after it; each must be edited by hand.
    ''' </summary>
    Public Const StartCodeIndPos As Integer = 24

    ''' <summary>
    ''' Directly after the four-character Comelbus code at 3 to 6.
    ''' </summary>
    Public Const StartPlotPos As Integer = 7

    ''' <summary>
    ''' StartNamePos 6 + NameLenght 18 = 24, the first position after the name.
    ''' </summary>
    Public Const EndNamePos As Integer = 24

    ''' <summary>
    ''' StartKeyPosImmotecInd 24 + KeyLenghtImmotec 1 = 25.
    ''' </summary>
    Public Const StartCodeIndPosImmotec As Integer = 25

    ''' <summary>
    ''' The Immotec key is one character (KeyLenghtImmotec) at 23, or at 24 in the indirect form. In
    ''' that form the 5-character code follows at 24 + 1 = 25 and ends at 29, the same end as the
    ''' 6-character indirect code of the other modes.
    ''' </summary>
    Public Const StartKeyPosImmotec As Integer = 23

    ''' <summary>
    ''' The key sits at EndNamePos; in the non-indirect form, at 23, it takes the last position of
    ''' the 18-character name range 6 to 23.
    ''' </summary>
    Public Const StartKeyPosImmotecInd As Integer = 24

    ''' <summary>
    ''' One character, enough for the values 1 or 2 that Text116 allows.
    ''' </summary>
    Public Const KeyLenghtImmotec As Integer = 1

    ''' <summary>
    ''' Five characters from 25, ending at 29; LenCodeIndImmotec repeats this value.
    ''' </summary>
    Public Const CodeIndLenghtImmotec As Integer = 5

    ''' <summary>
    ''' The plot runs from 30 for 3 characters (30 to 32), the last field laid out here, well under
    ''' the 100 of MAX_DIM_TRAMA_1249.
    ''' </summary>
    Public Const StartPlotSbPos As Integer = 30

    ''' <summary>
    ''' Three characters, enough for MaxPlotSimplebus = 500; LenPlotSbTop repeats it.
    ''' </summary>
    Public Const PlotSbLenght As Integer = 3

    ''' <summary>
    ''' A password of LenPassword 6 characters starting here occupies 3 to 8.
    ''' </summary>
    Public Const StartPasswordPos As Integer = 3

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Const LenCode As Integer = 4 '4

    ''' <summary>
    ''' These lengths repeat the widths above under other names. LenCode = 4 equals
    ''' CodeLenghtComelbus, not the Simplebus CodeLenght = 3. LenCodeInd, LenCodeIndImmotec, LenPlot
    ''' and LenPlotSbTop equal CodeIndLenght, CodeIndLenghtImmotec, PlotLenght and PlotSbLenght.
    ''' Each pair must change together.
    ''' </summary>
    Public Const LenCodeInd As Integer = 6 '6

    ''' <summary>
    ''' Equal to CodeIndLenghtImmotec.
    ''' </summary>
    Public Const LenCodeIndImmotec As Integer = 5 '5

    ''' <summary>
    ''' Equal to PlotLenght.
    ''' </summary>
    Public Const LenPlot As Integer = 2 '2

    ''' <summary>
    ''' Equal to PlotSbLenght.
    ''' </summary>
    Public Const LenPlotSbTop As Integer = 3 '3

    ''' <summary>
    ''' Six characters; no other length constant duplicates this one, and StartPasswordPos places it
    ''' at 3 to 8.
    ''' </summary>
    Public Const LenPassword As Integer = 6 '6

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public CampoNomeTextBoxColumn As DataGridTextBoxColumn
    ''' <summary>
    ''' Declared without New, so these stay Nothing until an instance is assigned.
    ''' </summary>
    Public CampoNomeGridTextBox As DataGridTextBox
    ''' <summary>
    ''' Password counterpart of CampoNomeTextBoxColumn; also Nothing until assigned.
    ''' </summary>
    Public CampoPwdTextBoxColumn As DataGridTextBoxColumn
    ''' <summary>
    ''' Password counterpart of CampoNomeGridTextBox; also Nothing until assigned, so a member call
    ''' on it before then throws NullReferenceException.
    ''' </summary>
    Public CampoPwdGridTextBox As DataGridTextBox

    ''' <summary>
    ''' Starts False; a wait must clear it before starting, or a timeout left over from an earlier
    ''' wait would still read True.
    ''' </summary>
    Public timeoutPort As Boolean = False    'True se lo stato di attesa seriale è terminato per timeout, False se è terminato per completezza della ricezione

    ''' <summary>
    ''' Reads 0 until assigned, the same as the first row's index, so 0 alone does not show whether
    ''' a row was chosen.
    ''' </summary>
    Public RowSel As Integer

    ''' <summary>
    ''' Starts False and is never reset here, so once set it stays True until code clears it.
    ''' </summary>
    Public ExitFlag As Boolean = False   'Flag impostata sul valore “True” a seguito della selezione del tasto Esci

    ''' <summary>
    ''' No initializer, so 0; a count of name records kept apart from dtName's own Rows.Count, so it
    ''' only matches the table while code keeps the two in step.
    ''' </summary>
    Public nRecord As Integer

    ''' <summary>
    ''' The password counterpart of nRecord, also 0 until assigned.
    ''' </summary>
    Public nRecordPwd As Integer

    ''' <summary>
    ''' An Integer index that reads 0 until assigned, which is also a valid first record, so it
    ''' cannot signal "none" by itself.
    ''' </summary>
    Public SelRecord As Integer 'Indice del record selezionato per upload o download

    ''' <summary>
    ''' Starts False even though the name table begins with no rows, so it only reflects emptiness
    ''' once code sets it.
    ''' </summary>
    Public RubricaVuota As Boolean = False 'Non è stato aggiunto nessun record

    ''' <summary>
    ''' Starts False, so a status read before any transmission reports no successful ACK.
    ''' </summary>
    Public TxOK As Boolean = False  'True se è stato ricevuto un ACK complessivo di tx ok, False se ACK cumulativo ma errore

    ''' <summary>
    ''' Starts as Nothing; Len(FileName) returns 0, but FileName.Length throws
    ''' NullReferenceException until a path is stored.
    ''' </summary>
    Public FileName As String

    ''' <summary>
    ''' Password counterpart of FileName, also Nothing at start.
    ''' </summary>
    Public FileNamePwd As String

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public DoubleLine As Boolean = False

    ''''''''VARIABILI PER DataSet
    Public TABLE As String = "Name"

    ''' <summary>
    ''' The initializers below use the literal "Name", not TABLE. Changing TABLE does not redirect
    ''' dvName or dtName.
    ''' </summary>
    Public dsName As New DSTypedNames()

    ''' <summary>
    ''' Module fields are initialized in declaration order, so dsName must stay above this line. If
    ''' it were moved below, dsName would still be Nothing here and the module's type initialization
    ''' would fail. Every member of PublicVar would then be unusable for the rest of the run. This
    ''' is the table's DefaultView, the one view object every other user of DefaultView gets, so a
    ''' Sort or RowFilter set through dvName is seen wherever that view is bound.
    ''' </summary>
    Public dvName As DataView = dsName.Tables("Name").DefaultView

    ''' <summary>
    ''' CType on a reference only converts the reference, so dtName and dsName.Tables("Name") are
    ''' one and the same table object. Rows added or deleted through either show in the other and in
    ''' dvName. If the table is not a NameDataTable the cast throws InvalidCastException during
    ''' module initialization.
    ''' </summary>
    Public dtName As DSTypedNames.NameDataTable = CType(dsName.Tables("Name"), DSTypedNames.NameDataTable)

    ''' <summary>
    ''' As with TABLE, dvPwd and dtPwd use the literal "Password", so changing this string does not
    ''' change which table they refer to.
    ''' </summary>
    Public TABLE_PWD As String = "Password"

    ''' <summary>
    ''' Built by New when the module first initializes, so a password dataset exists from the start;
    ''' assigning another instance to dsPwd later leaves dvPwd and dtPwd still holding the first
    ''' one's table.
    ''' </summary>
    Public dsPwd As New DSTypedPassword()

    ''' <summary>
    ''' Same ordering rule as dvName: dsPwd is declared above and must stay there, or this line runs
    ''' against Nothing.
    ''' </summary>
    Public dvPwd As DataView = dsPwd.Tables("Password").DefaultView

    ''' <summary>
    ''' Same table object as dsPwd.Tables("Password"), not a copy; rows changed through dtPwd are
    ''' seen through dsPwd and dvPwd.
    ''' </summary>
    Public dtPwd As DSTypedPassword.PasswordDataTable = CType(dsPwd.Tables("Password"), DSTypedPassword.PasswordDataTable)

    ''' <summary>
    ''' Starts False; the Boolean flags from here to GestAdvanced have initializers and are shared
    ''' by every form in the run.
    ''' </summary>
    Public UplInCourse As Boolean = False

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public AddDataset As Boolean = False

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public DoInitRubrica As Boolean = False

    ''' <summary>
    ''' Starts False; GestNames, GestPasswords and GestAdvanced are three separate Booleans, so
    ''' nothing here stops more than one from being True at once.
    ''' </summary>
    Public GestNames As Boolean = False

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public GestPasswords As Boolean = False

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public GestAdvanced As Boolean = False

    ''' <summary>
    ''' Starts at 0, the value of UPLwthoCANC.
    ''' </summary>
    Public UplMode As Byte

    ''' <summary>
    ''' These strings start as Nothing, not as empty strings. Len() returns 0 for Nothing, but
    ''' calling .Length on them throws NullReferenceException until they are assigned.
    ''' </summary>
    Public WelcomeMsgStr As String

    ''' <summary>
    ''' Paired by name with the MaxLen..._InsCodeMsg limits above, which also read 0 until assigned.
    ''' </summary>
    Public InsertCodeMsgStr As String

    ''' <summary>
    ''' Paired by name with the MaxLen..._ScrollNamesMsg limits.
    ''' </summary>
    Public ScrollNamesMsgStr As String

    ''' <summary>
    ''' Paired by name with the MaxLen..._FindNamesMsg limits.
    ''' </summary>
    Public FindNameMsgStr As String

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public EraseRubr As Boolean = False

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public SaveFileForUpl As Boolean = False

    '******************************************LANGUAGES******************************************

    Public Text1() As String = {"I seguenti parametri devono essere selezionati:", "The following settings must be selected:", "Effectuer les programmations suivantes:", "Folgende Einstellungen müssen ausgeführt werden:", "É necessário executar as configurações a seguir:", _
    "Følgende opsætning skal udføres:", "On noudatettava seuraavia asetuksia:", "De volgende instellingen moeten geselecteerd worden", "Es necesario realizar las siguientes programaciones:", "Följande inställningar måste göras:", "Følgende innstillinger må gjøres:"}

    ''' <summary>
    ''' Every Text array holds eleven entries in one fixed language order: Italian, English, French,
    ''' German, Portuguese, Danish, Finnish, Dutch, Spanish, Swedish, Norwegian. Indexes 0 to 10 are
    ''' valid. Adding a language means adding an entry to every array, or reading it at the new
    ''' index raises IndexOutOfRangeException. These are Public fields, not constants, so any code
    ''' can overwrite an element and the change shows wherever it is read.
    ''' </summary>
    Public Text2() As String = {"1) Scelta lingua", "1) Language selection", "1) Sélection de la langue", "1)Auswahl der Sprache", "1)Escolha do idioma", _
    "1)Vælg sprog", "1)Kielen valinta", "1)Selecteer de taal", "1) Selección del idioma", "1) Val av språk", "1) Valg av språk"}

    ''' <summary>
    ''' Step 2 of the numbered list that Text2 and Text102 continue: "1)", "2)", "3) Art.", then
    ''' Text9's "4)".
    ''' </summary>
    Public Text3() As String = {"2) Selezione del tipo di impianto", "2) System type selection", "2) Sélection du type d'installation", "2) Auswahl der Anlagenart", "2)Escolha do tipo de instalação", _
    "2)Vælg anlægstype", "2)Laitteen tyypin valinta", "2)Selecteer het type systeem", "2) Selección del tipo de instalación", "2) Val av system", "2) Valg av system"}

    ''' <summary>
    ''' Uppercase caption, with the same meaning as Text72's "Type of system:", but without a colon.
    ''' </summary>
    Public Text4() As String = {"TIPO IMPIANTO", "SYSTEM TYPE", "TYPE D'INSTALLATION", "ANLAGENART", "TIPO DE INSTALAÇÃO", "ANLÆGSTYPE", _
        "LAITTEEN TYYPPI", "SYSTEEMTYPE", "TIPO DE INSTALACIÓN", "TYP AV SYSTEM", "TYPE SYSTEM"}

    ''' <summary>
    ''' Uppercase caption; the Swedish and Norwegian entries end with a colon and the others do not.
    ''' </summary>
    Public Text5() As String = {"MODALITA' DI CHIAMATA", "CALLING MODE", "MODE D'APPEL", "RUFMODUS", "SISTEMA DE CHAMADA", _
        "OPKALDSMETODE", "SOITTOMUOTO", "OPROEP MODE", "MODALIDAD DE LLAMADA", "ANROPSINSTäLLNING:", "ANROPSINNSTILLING:"}

    ''' <summary>
    ''' Label for the standard calling mode; the English entry ends with a space, so it is one
    ''' character wider than the others.
    ''' </summary>
    Public Text6() As String = {"Standard", "Standard ", "Standard", "Standard", "Padrão", "STANDARD", "Standard", _
        "Standaard", "Estándar", "Standard", "Standard"}

    ''' <summary>
    ''' Label for the indirect-code mode; Text109 and Text111 are its with-name and
    ''' alphanumeric-with-name variants by wording.
    ''' </summary>
    Public Text7() As String = {"Codice Indiretto", "Indirect Code", "Code indirect", "Indirekter Code", "Código Indireto", _
        "Indirekte kode", "Epäsuora koodi", "Indirecte oproepcode", "Código Indirecto", "Indirekt adress", "Indirekte adresse"}

    ''' <summary>
    ''' "Name field" label; Text80 is the separate "User name" label.
    ''' </summary>
    Public Text8() As String = {"Campo nome", "Name field", "Champ Nom", "Namensfeld", "Campo Nome", "Felt Navn", "Nimikenttä", "Naammode", "Campo Nombre", "Namnfält", "Navnfelt"}

    ''' <summary>
    ''' Caption for the list-separator choice; the six TextRadioButton arrays that follow are its
    ''' options.
    ''' </summary>
    Public TextSeparatoreDiElenco() As String = {"Separatore di elenco", "List separator", "Séparateur de liste", "Listentrennzeichen", "Separador de lista", "Liste separator", "Listaerotin", "Lijstscheider", "Separador de listas", "Listavskiljare", "Listeavskiller"}
    ''' <summary>
    ''' Each option label ends with the separator character itself, after a space.
    ''' </summary>
    Public TextRadioButtonVirgola() As String = {"Virgola ,", "Comma ,", "Virgule ,", "Komma ,", "Vírgula ,", "Komma ,", "Pilkku ,", "Komma ,", "Coma ,", "Kommatecken ,", "Komma ,"}
    ''' <summary>
    ''' Semicolon option, shown with its ";" character.
    ''' </summary>
    Public TextRadioButtonPuntoVirgola() As String = {"Punto e virgola ;", "Semicolon ;", "Point-virgule ;", "Semikolon ;", "Ponto e vírgula ;", "Semikolon ;", "Puolipiste ;", "Puntkomma ;", "Punto y coma ;", "Semikolon ;", "Semicolon ;"}
    ''' <summary>
    ''' Visual Basic string literals have no escape sequences, so "\t" here is a backslash followed
    ''' by t, shown as written, not a tab character.
    ''' </summary>
    Public TextRadioButtonTab() As String = {"Tabulazione \t", "Tabulation \t", "Tabulation \t", "Tabellierung \t", "Tabulação \t", "Tabulering \t", "Taulukointipalvelut \t", "Tabel \t", "Tabulación \t", "Tabulering \t", "Tabulation \t"}
    ''' <summary>
    ''' Point option, shown with its "." character.
    ''' </summary>
    Public TextRadioButtonPunto() As String = {"Punto .", "Point .", "Point .", "Punkt .", "Ponto .", "Punkt .", "Kohta .", "Punt .", "Punto .", "Punkt .", "Punkt ."}
    ''' <summary>
    ''' Colon option, shown with its ":" character.
    ''' </summary>
    Public TextRadioButtonDuePunti() As String = {"Punto :", "Colon :", "Deux points :", "Kolon :", "Dois pontos :", "To punkter :", "Kaksi pistettä :", "Twee punten :", "Dos puntos :", "Kolon :", "Kolon :"}
    ''' <summary>
    ''' Each entry ends with a colon and a trailing space, unlike the other option labels, which end
    ''' with a separator character.
    ''' </summary>
    Public TextRadioButtonAltro() As String = {"Altro: ", "Other: ", "Autre: ", "Mehr: ", "Mais: ", "Mere: ", "Lisää: ", "Meer: ", "Más: ", "Mer: ", "Mer: "}
    '************************************************************************************
#Region "TEXT"

    ''' <summary>
    ''' Step 4 of the numbered setup list; the punctuation after the number varies between
    ''' languages.
    ''' </summary>
    Public Text9() As String = {"4) SELEZIONE della lista utenti:", "4) Users database selection", "4) Sélection de la liste corresp.", "4) Auswahl der Teilnehmerliste", "4)Escolha da lista de usuários", "4)Valg af brugerliste", _
        "4)Käyttäjäluettelon valinta", "4)Selecteer gebruikersdatabase", "4) Selección de a lista de los usuarios", "4) Ur databasen", "4) Fra databasen"}

    ''' <summary>
    ''' Uppercase caption; the Swedish entry begins with a space.
    ''' </summary>
    Public Text10() As String = {"LISTA UTENTI", "USERS DATABASE", "LISTE DES CORRESP.", "TEILNEHMERLISTE", "LISTA USUÁRIOS", "BRUGERLISTE", _
        "KÄYTTÄJÄLUETTELO", "GEBRUIKERSDATABASE", "LISTA USUARIOS", " DATABAS", "DATABASE"}

    ''' <summary>
    ''' Choice for starting a new list, paired with Text12 for an existing one.
    ''' </summary>
    Public Text11() As String = {"Nuova lista", "New list", "Nouvelle liste", "Neue Liste", "Nova lista", "Ny liste", "Uusi luettelo", _
        "Nieuwe lijst", "Nueva lista", "Ny", "Ny"}

    ''' <summary>
    ''' Choice for an existing list, paired with Text11.
    ''' </summary>
    Public Text12() As String = {"Lista esistente", "Existing database", "Présente", "Bestehende Liste", "Lista existente", "Nuværende liste", "Nykyinen luettelo", _
        "Bestaande database", "Lista existente", "Existerande", "Eksisterende"}

    ''' <summary>
    ''' Browse button text; entries are shortened to different lengths, such as "Navigat.." and
    ''' "DURCHS...".
    ''' </summary>
    Public Text13() As String = {"Browse...", "Browse...", "Navigat..", "DURCHS...", "Browse...", "Gennemse..", "Selaus...", "Verkennen", "Browse...", "Bläddra...", "Søke…"}

    ''' <summary>
    ''' Uppercase exit label; Text70 holds the mixed-case form, and Text14 uses shortened words such
    ''' as "VERLAS.".
    ''' </summary>
    Public Text14() As String = {"ESCI", "EXIT", "QUITTER", "VERLAS.", "SAI", "AFSLUT", "POISTU", "EXIT", "SALIR", "AVSLUTA", "AVSLUTT"}

    ''' <summary>
    ''' Forward-button label, with an arrow "-&gt;" in most languages.
    ''' </summary>
    Public Text15() As String = {"AVANTI->", "NEXT->", "CONTINUE", "WEITER->", "AVANÇA->", "VIDERE->", "JATKA->", "VOLGENDE", "ADEL.->", "NäSTA->", "NESTE->"}

    ''' <summary>
    ''' Title naming model 1249B settings.
    ''' </summary>
    Public Text16() As String = {"Art.1249B Settings", "Model 1249B Settings", "Réglages art. 1249B", "ART. 1249B Einstellungen", "ART.1249B Settings", "ART.1249B Indstillinger", _
        "ART.1249B Asetukset", "Instellingen ART. 1249B", "ART.1249B Settings", "SB1249B inställningar", "SB1249B innstillinger"}

    ''' <summary>
    ''' "File" menu caption.
    ''' </summary>
    Public Text17() As String = {"File", "File", "Fichier", "Datei", "Arquivo", "Fil", "Tiedosto", "File", "Archivo", "Fil", "Fil"}

    ''' <summary>
    ''' "Open..." menu item; Text57 is the longer "Open file".
    ''' </summary>
    Public Text18() As String = {"Apri...", "Open...", "Ouvrir", "Öffnen...", "Abre...", "Åbn...", "Avaa...", "Open...", "Abrir..", "Öppna...", "Åpne..."}

    ''' <summary>
    ''' "Save" item; Text20 is "Save as..." and Text58 "Save file".
    ''' </summary>
    Public Text19() As String = {"Salva", "Save", "Enregist.", "Speichern", "Salva", "Gem", "Tallen.", "Opslaan", "Guardar", "Spara", "Lagre"}

    ''' <summary>
    ''' "Save as..." item.
    ''' </summary>
    Public Text20() As String = {"Salva con nome...", "Save as...", "Enregist. sous...", "Speichern unter..", "Salva com nome...", "Gem som...", "Tallen. nimellä", _
        "Opslaan als", "Guardar con nombre", "Spara med namn", "Lagre ved navn"}

    ''' <summary>
    ''' "Print"; Text63 is a second array that has almost the same entries.
    ''' </summary>
    Public Text21() As String = {"Stampa", "Print", "Imprimer", "Drucken", "Imprime", "Udskriv", "Tulosta", _
        "Print", "Imprimir", "Skriv ut", "Skriv ut"}

    ''' <summary>
    ''' "Configuration" caption.
    ''' </summary>
    Public Text22() As String = {"Configurazione", "Configuration", "Configuration", "Einrichten", "Configuração", _
        "Konfigurer parametre", "Konfigurointi", "Configuratie", "Configuración", "Konfiguration", "Konfigurasjon"}

    ''' <summary>
    ''' "General" caption.
    ''' </summary>
    Public Text23() As String = {"Generale", "General", "Générale", "Allgemein", "Geral", "Generel konfiguration", "Yleinen", _
        "Algemeen", "General", "Allmänt", "Generelt"}

    ''' <summary>
    ''' "On-line help" item; Text66 is the shorter "Help".
    ''' </summary>
    Public Text24() As String = {"Guida in linea", "On-line help", "Guide en ligne", "Hilfe", "Ajuda On-line", "Online hjælp", "Ohje", "On-line help", "Guía en línea", "On-line guide", "On-line guide"}

    ''' <summary>
    ''' Information title for model 1249B.
    ''' </summary>
    Public Text25() As String = {"Informazioni su Art.1249B", "Model 1249B information", "Informations sur Art. 1249B", "Informationen über ART. 1249B", _
                 "Informações sobre ART.1249B", "ART.1249B Oplysninger", "ART.1249B koskevia tietoja", "Informatie 1249B", "Informaciones sobre el ART.1249B", "Information om SB1249B", "Informasjon om SB1249B"}

    ''' <summary>
    ''' Caption ending in a colon, for a folder list.
    ''' </summary>
    Public Text26() As String = {"Cartelle:", "Folders:", "Dossiers:", "Ordner:", "Pastas:", "Mapper:", "Kansiot:", "Mappen:", "Carteras:", "Mapp:", "Mappe:"}

    ''' <summary>
    ''' Notice that the name table has no rows.
    ''' </summary>
    Public Text27() As String = {"Nessun nome in tabella", "No name in the table", "Aucun nom dans le tableau", "Kein Namen in Tabelle", "Nenhum nome na tabela", "Ingen navne i tabellen", "Ei nimiä taulukossa", "Geen naam in de tabel", "Ningún nombre en la tabla", "Inget namn i registret", "Ikke navn i registeret"}

    ''' <summary>
    ''' "Upload" label; Text65 is a second upload label.
    ''' </summary>
    Public Text28() As String = {"Upload", "Upload", "Upload", "Upload", "Upload", "Upload", _
        "Upload", "Upload", "Upload", "Uppladdning", "Oppgradering"}

    ''' <summary>
    ''' Most entries end with a space so that a number can follow directly; the French entry has
    ''' none.
    ''' </summary>
    Public Text29() As String = {"Nomi inseriti: ", "Entered names: ", "Noms entrés:", "Eingegebene Namen: ", "Nomes introduzidos: ", "Tilføjede navne:", "Syötetyt nimet:", _
        "Ingegeven namen:", "Nombres introducidos: ", "Namn inskrivet", "Navnet er skrevet inn"}

    ''' <summary>
    ''' "New file" label.
    ''' </summary>
    Public Text30() As String = {"Nuovo file", "New file", "Nouveau fichier", "Neue Datei", "Novo arquivo", "Ny fil", "Uusi tiedosto", "Nieuwe file", "New file", "Ny fil", "Ny fil"}

    ''' <summary>
    ''' Shown when the name capacity is reached; Text129 is the password counterpart.
    ''' </summary>
    Public Text31() As String = {"E' stata raggiunta la quantità massima di nomi ", "Name capacity has been reached", "La quantité maximum de noms a été atteinte", "Es wurde die maximal zulässige Anzahl von Namen erreicht", _
        "Foi atingida a quantidade máxima de nomes", "Det maksimale antal navne i tabellen er nået", "On saavutettu nimien maksimimäärä", "Maximaal aantal namen is bereikt", "Se ha alcanzado la máxima cantidad de nombres", _
        "Max antal namn har uppnåtts ", "Maks antall navn er lagt inn"}

    ''' <summary>
    ''' Message about a missing CD, which names drive D: in every language.
    ''' </summary>
    Public Text32() As String = {"Impossibile trovare un disco nell'unità.Inserire un CD nell'unità D:", "Unable to find a disk in the drive.Insert a CD into drive D:", "Impossible de trouver un disque dans l'unité.Insérer un CD dans l'unité D:", "Es befindet sich keine Disk im Laufwerk. Bitte eine CD in Laufwerk D einlegen.", _
        "Impossível encontrar um disco na unidade. Introduza um CD na unidade D:", "Kan ikke finde nogen disk i drev D:", "Mahdotonta löytää levyä asemasta. Aseta CD-levy D-asemaan:", "Kan de CD niet vinden. Plaats de CD in de drive D:", "Imposible encontrar un disco en la unidad. Introducir un CD en la unidad D:", "Hittar inte en disk i enheten. Sätt in en CD i enhet D:", "Ingen disk i enheten. Sett inn CD i enhet D:"}

    ''' <summary>
    ''' Message about a missing disk, which names drive A: in every language.
    ''' </summary>
    Public Text33() As String = {"Impossibile trovare un disco nell'unità A:", "Unable to find a disk in drive A:", "Impossible de trouver un disque dans l'unité A:", "Es befindet sich keine Floppy im Laufwerk A.", _
        "Impossível encontrar um disco na unidade A:", "Kan ikke finde nogen disk i drev A:", "Mahdotonta löytää levyä A-asemasta:", "Kan de diskette niet vinden in drive A:", "Imposible encontrar un disco en la unidad A:", "Hittar inte en disk i enhet A:", "Ingen disk i enhet A:"}

    ''' <summary>
    ''' Upload failure notice; Text39 is the download counterpart.
    ''' </summary>
    Public Text34() As String = {"Upload fallito", "Upload failure", "Upload échouée", "Upload fehlgeschlagen", "Upload falhado", "Upload mislykkedes", "Upload epäonnistunut", "Fout bij uploaden", "Upload no conseguido", "Uppladdning mislyckades", "Oppgradering mislykket"}

    ''' <summary>
    ''' Each language's text is one string joined with &amp; vbCrLf, and languages are separated
    ''' only by the commas at the end of each entry. Turning an &amp; into a comma, or the reverse,
    ''' shifts every later language by one index and changes the count from eleven.
    ''' </summary>
    Public Text35() As String = {"Tentativo di connessione fallito." & vbCrLf & "Possibili soluzioni:" & vbCrLf & "1. Verificare la connessione" & vbCrLf & "2. Verificare la COM" & vbCrLf & "3. Impostare la stessa modalità di chiamata anche sul modulo rubrica" & vbCrLf & "4. Verificare " & _
    "che gli eventuali indirizzi multidownload siano coerenti e non esistano dispositivi con il medesimo indirizzo" & vbCrLf & "5. Verificare che la rubrica sia uscita dal menu installatore, che sia in stato di riposo", "Connection attempt failure.The possible causes are:" & vbCrLf & "1. Check connection" & vbCrLf & "2. Set the same calling mode also on the directory module" & vbCrLf & "3. Check COM port" & vbCrLf & "4. " & _
    "Verify that multidownload addresses are coherent and that there aren’t any other modules with the same address" & vbCrLf & "5. Verify that the module is running idle", "Tentative de connexion échouée." & vbCrLf & " Causes possibles:" & vbCrLf & "1. Vérifier la connexion" & vbCrLf & "2. Programmer la même modalité d'appel également sur le module répertoire" & vbCrLf & "3. Vérifier le port COM." & vbCrLf & "4. Vérifier que les éventuelles adresses multidownload soient cohérentes et qu’il n’y ait pas d’appareils avec la même adresse" & vbCrLf & "5. Vèrifier que le repertoir soit en ètat de ’idle’", _
    "Verbindungsversuch fehlgeschlagen." & vbCrLf & "Mögliche Ursachen:" & vbCrLf & "1. Verbindung überprüfen" & vbCrLf & "2. Den gleichen Rufmodus auch im Telefonbuchmodul einstellen" & vbCrLf & "3. COM-Schnittstelle überprüfen" & vbCrLf & "4. Prüfen Sie nach, dass die gegenwärtigen Adressen ’Multidownload’ zusammenhängend sind, und dass Geräte mit derselben Adresse nicht bestehen" & vbCrLf & "5. Prüfen Sie nach, dass das Verzeichnis im ’idle’ status ist", _
    "Tentativa de conexão falhada." & vbCrLf & "Causas possíveis:" & vbCrLf & "1. Verifique a conexão" & vbCrLf & "2. Configure a mesma modalidade de chamada também no módulo rubrica" & vbCrLf & "3. Verifique a porta COM" & vbCrLf & "4. Verifique que o descarregamento de endereços está coerente e que não existem outros módulos com o mesmo endereço." & vbCrLf & "5. Verifique que o módulo está em modo de standby.", _
    "Forbindelsen mislykkedes." & vbCrLf & "Mulige årsager:" & vbCrLf & "1. Check forbindelsen." & vbCrLf & "2. Check COM porten." & vbCrLf & "3. Indstil samme opkalds mode, på begge enheder." & vbCrLf & "4. Undersøg om multidownload adresserne er korrosponderende og at der ikke er andre enheder med samme adresse." & vbCrLf & "5. Check om modulet er normal tilstand.", _
    "Virhe yhdistäessä." & vbCrLf & "Mahdolliset ratkaisut:" & vbCrLf & "1. Tarkista kytkentä." & vbCrLf & "2. Tarkista COM-portti." & vbCrLf & "3. Aseta sama soittomuoto ovitaulun nimivalikon kanssa." & vbCrLf & "4. Varmista että ryhmätallennus osoite on yhteensopiva ja että samalla osoitteella ei ole muita moduleita." & vbCrLf & "5. Varmista että ovitaulu on lepotilassa.", _
    "Fout bij de verbinding." & vbCrLf & "De mogelijke oorzaken zijn:" & vbCrLf & "1. Controleer de verbinding" & vbCrLf & "2. Stel dezelfde belmode in als de naamindex module" & vbCrLf & "3. Check COM poort." & vbCrLf & "4. Controleer dat de multidownload adressen van alle modules verschillend zijn. Er mogen geen meerdere modules met de zelfde adressen in het systeem aanwezig zijn." & vbCrLf & "5. Controleer dat de module klaar is voor normaal gebruik.", _
    "Intento de conexión no conseguido." & vbCrLf & "Posibles causas:" & vbCrLf & "1. Verificar la conexión" & vbCrLf & "2. Programar la misma modalidad de llamada también en el módulo directorio." & vbCrLf & "3. Verificar la puerta COM" & vbCrLf & "4. Verificar que la eventual dirección multidownload sea coherente y no exista dispositivos con la misma dirección" & vbCrLf & "5. Verificar que el registro sea en estado de ’idle’", _
    "Anslutning misslyckades." & vbCrLf & "Kontrollera följande:" & vbCrLf & "1. Att kabeln är ansluten." & vbCrLf & "2. Att rätt COM port är vald" & vbCrLf & "3. Säkerställ att samma anropsinställning är satt i digitalmodulen" & vbCrLf & "4. Verifiera att adressinställningen i digitalmodulen är rätt inställd och att inga adresser är duplicerade." & vbCrLf & "5. Att digitalmodulen fungerar utan anslutning.", _
    "Klarte ikke å koble til." & vbCrLf & "Mulige løsninger:" & vbCrLf & "1. Sjekk tilkoblingen" & vbCrLf & "2. Sett samme oppkalls modus også på digital modulen" & vbCrLf & "3. Sjekk COM porten" & vbCrLf & "4. Se til at adressene stemmer overens, og at det ikke er andre moduler med samme adresse" & vbCrLf & "5. Se til at modulen fungerer korrekt"}

    ''' <summary>
    ''' Progress prefix ending in a space so that a user number can follow; Text40 is the download
    ''' counterpart.
    ''' </summary>
    Public Text36() As String = {"Ricezione di utente ", "Uploading user ", "Réception de corresp.", "Empfang des Teilnehmers ", "Recepção de usuário ", "Uploader bruger ", "Käyttäjän vastaanotto", "Uploaden gebruiker", "Recepción del usuario ", "Kvitto på användare ", "Kvittering på bruker"}

    ''' <summary>
    ''' Upload success notice; Text41 is the download counterpart.
    ''' </summary>
    Public Text37() As String = {"Upload terminato con successo", "Upload successfully completed", "Upload réussie", "Upload erfolgreich beendet", "Upload terminado com sucesso", _
        "Upload afsluttet med succes", "Upload suoritettu onnistuneesti", "Uploaden is succesvol uitgevoerd", "Upload terminado con éxito", "Uppladdning slutförd", "Opplasting fullført"}

    ''' <summary>
    ''' Connection-check progress text.
    ''' </summary>
    Public Text38() As String = {"Verifica della connessione in corso...", "Checking connection ......", "Vérification de la connexion en cours...", "Überprüfung der laufenden Verbindung....", _
        "Verificação da conexão em curso....", "Nuværende forbindelse checkes...", "Yhteyden tarkistus......", "Verbinding testen....", "Comprueba conexión en curso...", "Anslutningskontroll pågår", "Kontroll av tilkobling pågår..."}

    ''' <summary>
    ''' Download failure notice.
    ''' </summary>
    Public Text39() As String = {"Download fallito", "Download failure", "Téléchargement échoué", "Download fehlgeschlagen", "Download falhado", "Download mislykkedes", "Download epäonnistunut", "Fout bij downloaden", "Download no conseguido", "Nedladdning misslyckades", "Nedlasting mislykket"}

    ''' <summary>
    ''' Progress prefix ending in a space, like Text36.
    ''' </summary>
    Public Text40() As String = {"Scaricamento di utente ", "Downloading user ", "Téléchargement de corresp.", "Download des Teilnehmers ", "Descarregamento de usuário ", _
        "Downloader bruger ", "Käyttäjän poisto", "Downloaden gebruiker", "Descarga de usuario ", "Nedladdning av användare ", "Nedlasting av bruker "}

    ''' <summary>
    ''' Download success notice.
    ''' </summary>
    Public Text41() As String = {"Download terminato con successo", "Download successfully completed", "Téléchargement terminé avec succès", "Download erfolgreich beendet", _
                "Download terminado com sucesso", "Download afsluttet med succes", "Download suoritettu onnistuneesti", "Downloaden is succesvol uitgevoerd", "Download terminado con éxito", "Nedladdning slutförd", "Nedlasting fullført"}

    ''' <summary>
    ''' Question asked before deleting one table element.
    ''' </summary>
    Public Text42() As String = {"Si è deciso di eliminare un elemento della tabella,procedere?", "This process will delete a table element,do you want to continue?", "Vous avez décidé d'éliminer un élément du tableau, continuer?", _
    "Sie haben ein Element der Tabelle zum Löschen ausgewählt. Möchten Sie fortfahren?", _
                "Decidiu eliminar um elemento da tabela, prosseguir?", "Dette vil slette et element i tabellen. Vil du fortsætte?", "On päätetty poistaa yksi kohta taulukosta, haluatko jatkaa?", "Deze bewerking verwijderd een element van de tabel, wilt u doorgaan?", "Se ha decidido eliminar un elemento de la tabla, proceder?", "Du vill radera en post ur registret.Fortsätta?", "Du vil slette en post i registeret. Fortsett?"}

    ''' <summary>
    ''' "Cancel" label.
    ''' </summary>
    Public Text43() As String = {"Annulla", "Cancel", "Annuler", "Abbrechen", "Anula", "Annullér", "Peruuta", "Annuleren", "Anular", "Avbryt", "Avbryt"}

    ''' <summary>
    ''' Question asked before deleting all names; Text134 is the password version.
    ''' </summary>
    Public Text44() As String = {"Questa procedura elimina tutti i nomi dalla lista, procedere?", "This process will delete all names stored in the database, do you want to continue?", "Cette procédure élimine tous les noms de la liste, continuer?", _
    "Mit dieser Prozedur werden alle Namen der Liste gelöscht. Möchten Sie fortfahren?", _
                "Este procedimento elimina todos os nomes da lista, prosseguir?", "Denne procedure sletter alle navnene fra listen. Vil du fortsætte?", "Tämä toimenpide poistaa kaikki nimet taulukosta, haluatko jatkaa?", "Deze bewerking verwijderd alle namen uit de database, wilt u doorgaan?", "Este procedimiento elimina todos los nombres de la lista, proceder?", "Detta raderar alla namn i listan.Fortsätta?", "Dette sletter alle navn i listen. Fortsett?"}

    ''' <summary>
    ''' "Find:" caption with a colon; Text75 has no colon.
    ''' </summary>
    Public Text45() As String = {"Trova:", "Find:", "Trouver:", "Finden:", "Busca:", "Søg:", "Etsi:", "Zoek:", "Encont.:", "Sök:", "Søk:"}

    ''' <summary>
    ''' Caption for choosing the field to search.
    ''' </summary>
    Public Text46() As String = {"Cerca nel campo:", "Search in the field:", "Chercher dans le champ:", "Suche in Feld:", "Busca no campo:", "Søg i følgende felt:", "Etsi kentässä:", "Zoek in het veld:", "Buscar en el campo:", "Sök i fältet:", "Søk i felt:"}

    ''' <summary>
    ''' "Code" column label; Swedish and Norwegian say "Adress"/"Adresse".
    ''' </summary>
    Public Text47() As String = {"Codice", "Code", "Code", "Code", "Código", "Kode", "Koodi", "Code nummer", "Código", "Adress", "Adresse"}

    ''' <summary>
    ''' "Name" column label.
    ''' </summary>
    Public Text48() As String = {"Nome", "Name", "Nom", "Name", "Nome", "Navn", "Nimi", "Naam", "Nombre", "Namn", "Navn"}

    ''' <summary>
    ''' Title of the find dialog.
    ''' </summary>
    Public Text49() As String = {"Trova elemento nella lista", "Find database element", "Trouver élément dans la liste", "Element in Liste finden", "Busca elemento na lista", "Find element i listen", "Etsi kohta luettelosta", "Zoek een element in de database", "Encontrar elemento en la lista", "Hitta post i listan", "Søke navn på listen"}

    ''' <summary>
    ''' Shown when a search finds nothing.
    ''' </summary>
    Public Text50() As String = {"Nessun elemento trovato", "No element was found", "Aucun élément trouvé", "Kein Element gefunden", "Nenhum elemento encontrado", "Intet element er fundet", "Mitään kohtaa ei löydetty", "Er is geen element gevonden", "Ningún elemento encontrado", "Inga poster hittade", "Ingen navn/poster funnet"}

    ''' <summary>
    ''' Question about saving changes; some entries begin with a space.
    ''' </summary>
    Public Text51() As String = {"Sono state apportate delle modifiche,si desidera salvarle?", " Changes have been made, do you want to save changes before continuing?", "Des modifications ont été faites,voulez-vous les enregistrer?", _
    " Es wurden Änderungen ausgeführt. Möchten Sie diese speichern?", "Foram efetuadas modificações, deseja salvá-las?", "Skal ændringer gemmes?", _
    " On tehty muutoksia, haluatko tallentaa?", "Er zijn wijzigen aangebracht, wilt u deze opslaan alvorens verder te gaan?", "Se han aportado cambios,desea guardar?", "Ändringar har gjorts. Spara dessa?", "Endringer er gjort. Lagre disse?"}

    ''' <summary>
    ''' "No" answer label.
    ''' </summary>
    Public Text52() As String = {"No", "No", "Non", "Nein", "Não", "Nej", "Ei ", "Nee", "No", "Nej", "Nei"}

    ''' <summary>
    ''' Title for the model 1249B parameter configuration.
    ''' </summary>
    Public Text53() As String = {"Configurazione parametri Art.1249B", "Model 1249B parameter configuration", "Configuration paramètres Art. 1249B", "Parameterkonfigurierung Art. 1249B", _
    "Configuração dos parâmetros Art.1249B", "ART.1249B Konfiguration af parametre", " Art.1249B parametrien konfigurointi", "Model 1249B parameter configuratie", "Configuración parámetros Art. 1249B", "Konfiguration av SB1249B parametrar", "Konfigurasjon av SB1249B parameter"}

    ''' <summary>
    ''' Caption for the COM port choice, ending in a colon.
    ''' </summary>
    Public Text54() As String = {"Seleziona la COM:", "Select COM port:", "Sélectionner le COM:", "COM-Schnittstelle auswählen:", "Seleccione a COM:", "Vælg COM-port:", "Valitse COM:", "Selecteer COM poort:", "Selecciona la COM:", "Välj COM port:", "Velg COM port:"}

    ''' <summary>
    ''' Label for uploading names and passwords together.
    ''' </summary>
    Public Text55() As String = {"Upload dei nomi/password", "Upload names/passwords", "Upload des noms/codes d'accès", "Upload der Namen/Passwörter", "Upload dos nomes/senhas", "Upload af navne/adgangskoder", _
        "Nimien/salasanat upload", "Namen/wachtwoorden uploaden", "Upload de los nombres/contraseñas", "Uppladdning av namn/lösenord", "Opplasting av navn/passord"}

    ''' <summary>
    ''' Option to delete names and passwords from the directory after reading them.
    ''' </summary>
    Public Text56() As String = {"Cancella gli utenti/password in rubrica dopo la lettura", "Delete directory names/passwords after uploading", _
    "Effacer les noms/codes d'accès du répert. après la lecture", "Namen/Passwörter in Telefonbuch nach dem Lesen löschen", "Apaga os nomes/senhas na rubrica após a leitura", "Slet navnene/adgangskoder efter indlæsning", "Poista nimet/salasana muistiosta niiden lukemisen jälkeen", "Verwijder de namen/wachtwoorden na uploaden uit geheugen", "Borrar los nombres/contraseñas en el directorio después de la lectura", "Ta bort namnen/lösenord i registret efter Uppladdning", "Fjern navnene/passord i registeret etter opplasting"}

    ''' <summary>
    ''' "Open file" label.
    ''' </summary>
    Public Text57() As String = {"Apri file", "Open file", "Ouvr. fichier", "Datei öffnen", "Abre arquivo", "Åbn fil", "Avaa tiedosto", "Open file", "Abrir archivo", "Öppna fil", "Åpne fil"}

    ''' <summary>
    ''' "Save file" label.
    ''' </summary>
    Public Text58() As String = {"Salva file", "Save file", "Enregistrer fichier", "Datei speichern", "Salva arquivo", "Gem fil", "Tallenna tiedosto", "File opslaan", "Guardar archivo", "Spara fil", "Lagre fil"}

    ''' <summary>
    ''' "Search name" label.
    ''' </summary>
    Public Text59() As String = {"Cerca nome", "Search name", "Chercher un nom", "Namen suchen", "Busca nome", "Søg navn", "Etsi nimi", "Zoek naam", "Buscar nombre", "Sök efter namn", "Søk etter navn"}

    ''' <summary>
    ''' "Delete all" label.
    ''' </summary>
    Public Text60() As String = {"Cancella tutto", "Delete all", "Effacer tous les noms", "Alle Löschen", "Apaga tudo", "Slet alt", "Poista kaikki", "Alles verwijderen", "Borrar todo", "Avbryt allt", "Avbryt alt"}

    ''' <summary>
    ''' "Delete table element" label.
    ''' </summary>
    Public Text61() As String = {"Cancella elemento della tabella", "Delete table element", "Effacer élément du tableau", "Element aus Tabelle löschen", "Apaga elemento da tabela", "Slet element fra tabellen", "Poista kohta taulukosta", "Verwijder element uit de database", "Borrar elemento de la tabla", "Radera poster ur registret", "Slette poster i registeret"}

    ''' <summary>
    ''' "Configure parameters" label.
    ''' </summary>
    Public Text62() As String = {"Configura parametri", "Configure parameters", "Configurer paramètres", "Parameter konfigurieren", "Configura parâmetros", "Konfigurér parametre", _
        "Konfiguroi parametrit", "Configureer parameters", "Configura parámetros", "Konfigurations parametrar", "Konfigurere parametre"}

    ''' <summary>
    ''' "Print" label, with almost the same entries as Text21; the French entry differs.
    ''' </summary>
    Public Text63() As String = {"Stampa", "Print", "Impression", "Drucken", "Imprime", "Udskriv", "Tulosta", "Print", "Imprimir", "Skriv ut", "Skriv ut"}

    ''' <summary>
    ''' Download action label.
    ''' </summary>
    Public Text64() As String = {"Esegui il download", "Download", "Télécharger", "Udfør download", "Executa o download", "Udfør download", "Suorita download", "Download", "Realizar el download", "Starta nedladdning", "Start nedlasting"}

    ''' <summary>
    ''' Upload action label.
    ''' </summary>
    Public Text65() As String = {"Esegui l'upload", "Upload", "Upload", "Upload ausführen", "Executa o upload", "Udfør upload", "Suorita upload", "Upload", "Realizar el upload", "Starta uppladdning", "Start opplasting"}

    ''' <summary>
    ''' "Help" label.
    ''' </summary>
    Public Text66() As String = {"Help", "Help", "Aide", "Hilfe", "Help", "Hjælp", "Ohje", "Help", "Help", "Hjälp", "Hjelp"}

    ''' <summary>
    ''' Uppercase warning heading ending in a colon.
    ''' </summary>
    Public Text67() As String = {"ATTENZIONE:", "WARNING:", "ATTENTION:", "ACHTUNG:", "ATENÇÃO:", "ADVARSEL:", "HUOM.:", "WAARSCHUWING:", "ATENCIÓN:", "OBS:", "OBS!"}

    ''' <summary>
    ''' Each entry ends in .xml. The Finnish one contains a space.
    ''' </summary>
    Public Text68() As String = {"SenzaNome.xml", "WithoutName.xml", "SansNom.xml", "OhneNamen.xml", "SemNome.xml", "UdenNavn.xml", "Ei nimeä.xml", "ZonderNaam.xml", "SinNombre.xml", "UtanNamn.xml", "UtenNavn.xml"}

    ''' <summary>
    ''' Prompt for choosing a file to open; the Spanish entry is in English.
    ''' </summary>
    Public Text69() As String = {"Selezionare il file da aprire", "Select a file to open", "Sélectionner le fichier à ouvrir", "Datei zum Öffnen auswählen", "Seleccione um arquivo para abrir", _
        "Vælg den fil der skal åbnes:", "Valitse avattava tiedosto", "Selecteer een file om te openen", "Select a file to open", "Välj en fil som ska öppnas", "Velg fil som skal åpnes"}

    ''' <summary>
    ''' Mixed-case exit label, next to the uppercase Text14.
    ''' </summary>
    Public Text70() As String = {"Esci", "Exit", "Quitter", "Verlassen", "Sai", "Afslut", "Poistu", _
        "Exit", "Salir", "Avsluta", "Avslutte"}

    ''' <summary>
    ''' "System" caption.
    ''' </summary>
    Public Text71() As String = {"Impianto", "System", "Installat.", "Anlage", "Equipamento", "Anlæg", "Laite", "Systeem", "Instalación", "System", "System"}

    ''' <summary>
    ''' "Type of system:" caption with a colon.
    ''' </summary>
    Public Text72() As String = {"Tipo di impianto:", "Type of system:", "Type d'installat.:", "Anlagenart:", "Tipo de equipamento:", "Anlægstype:", _
        "Laitteen tyyppi:", "Type systeem:", "Tipo de instalación:", "Typ av system:", "Type system"}

    ''' <summary>
    ''' "Mode:" caption with a colon.
    ''' </summary>
    Public Text73() As String = {"Modalità:", "Mode:", "Mode:", "Modus:", "Modalidade:", "Metode:", "Toimintatila:", _
        "Mode:", "Modalidad:", "Läge:", "Modus:"}

    ''' <summary>
    ''' Download title for model 1249B; Text90 is the upload counterpart.
    ''' </summary>
    Public Text74() As String = {"Art.1249B Download", "Model 1249B download", "Téléchargement Art. 1249B", "Download Art.1249B", "Art.1249B Download", "Art.1249B Download", "Art.1249B Download", "Model 1249B download", "Art.1249B Download", "SB1249B Nedladdning", "SB1249B Nedlasting"}

    ''' <summary>
    ''' "Find" label with no colon.
    ''' </summary>
    Public Text75() As String = {"Trova", "Find", "Trouver", "Finden", "Busca", "Søg", "Etsi", "Zoek", "Encontr.", "Hitta", "Finn"}

    ''' <summary>
    ''' 6 is CodeIndLenght and LenCodeInd.
    ''' </summary>
    Public Text76() As String = {"Il campo Codice Indiretto non può avere più di 6 caratteri.", "The Indirect Code field can be up to 6 character long.", "Le Champ Code Indirect ne peut pas avoir plus de 6 chiffres.", _
    "Das Feld Indirekter Code darf nicht mehr als 6 Ziffern besitzen.", "O campo Código Indireto não pode ter mais de 6 dígitos.", _
    "Feltet Indirekte kode kan maksimalt have 6 cifre", "Epäsuoran koodin kentässä ei voi olla yli 6 lukua", "Het huisnummerveld kan maximaal 6 cijfers bevatten.", _
    "El campo Código Indirecto no puede tener más de 6 cifras.", "Dom indirekta adresserna kan inte ha mer än 6 tecken", "De indikerte adressene kan ikke ha mer enn 6 tegn"}

    ''' <summary>
    ''' Shown when no printer is installed or permission is missing.
    ''' </summary>
    Public Text77() As String = {"Non è installata una stampante oppure non si dispone dell'autorizzazione necessaria", "Printer not installed or required authorization not available", "Aucune imprimante n'est installée ou autorisation nécessaire absente", _
    "Es wurde kein Drucker installiert, oder Sie besitzen nicht die erforderlichen Berechtigungen", "Não está instalada uma impressora ou falta a autorização necessária", "Der er ikke installeret nogen printer eller den nødvendige tilladelse mangler", "Kirjoitinta ei ole asennettu tai ei ole tarvittavaa valtuutusta", "Printer is niet geïnstalleerd of er is geen autorisatie beschikbaar", "No se ha instalado una impresora o no se dispone de la autorización necesaria", "Printer är inte installerad eller har inte nödvändiga inställningar", "Skriver er ikke installert eller har ikke nødvendige innstillinger"}

    ''' <summary>
    ''' Shown when the name field is empty.
    ''' </summary>
    Public Text78() As String = {"Nessun valore impostato per il campo nome", "No value set in the User Name field", "Aucune valeur programmée pour le champ nom", "Im Feld Teilnehmernamen wurde kein Wert eingegeben", "Nenhum valor configurado para o campo Nome Usuário", _
    "Der er ikke angivet nogen værdi for feltet Brugernavn", "Käyttäjätunnus-kentälle ei ole asetettu mitään arvoa", "Geen waarde ingegeven in het Naam veld", "Ningún valor programado para el campo Nombre Usuario", "Inget värde inställt för namnfältet", "Ingen verdi er innstilt for navnfeltet"}

    ''' <summary>
    ''' "Text" label.
    ''' </summary>
    Public Text79() As String = {"Testo", "Text", "Texte", "Text", "Texto", "Tekst", "Teksti", "Tekst", "Texto", "Text", "Tekst"}

    ''' <summary>
    ''' "User name" label.
    ''' </summary>
    Public Text80() As String = {"Nome Utente", "User name", "Nom utilisateur", "Teilnehmernamen", "Nome Usuário", "Brugernavn", "Käyttäjätunnus", "Gebruikersnaam", "Nombre Usuario", "Användarnamn", "Brukernavn"}

    ''' <summary>
    ''' Label for saving the user list; Text128 is the password counterpart.
    ''' </summary>
    Public Text81() As String = {"Salva la lista di nomi", "Save user database", "Enregistrer la liste des noms", "Teilnehmerliste speichern", "Salva a lista usuários", "Gem brugerliste", _
        "Tallenna käyttäjäluettelo", "Opslaan database", "Guardar la lista de los usuarios", "Spara namn i databas", "Lagre navn i databasen"}

    ''' <summary>
    ''' 240 is MaxCodiceSimple; the number must change here in all eleven texts if that constant
    ''' changes.
    ''' </summary>
    Public Text82() As String = {"Il campo Codice non può essere maggiore di 240.", "The  value of the Code number field cannot be greater then 240.", "Le champ Code ne peut pas dépasser 240.", "Der Wert des Felds Code darf nicht größer als 240 sein.", _
    "O campo Código não pode ser  maior de 240.", "Feltet Kode skal have en værdi mellem 1 og 240.", "Koodikenttä ei voi olla yli 240.", "De waarde van de belcode kan niet groter zijn dan 240.", _
    "El campo Código no puede ser mayor de 240.", "Adress fältet får ej vara högre än 240.", "Adressefeltet kan ikke være høyere enn 240"}

    ''' <summary>
    ''' Prompt to press Upload to begin; Text84 is the download version.
    ''' </summary>
    Public Text83() As String = {"Premi il tasto Upload per iniziare", "Push the Upload button to begin", "Appuyer sur la touche Upload pour commencer", "Zum Start auf die Schaltfläche Upload klicken", "Prima a tecla Upload para iniciar", _
    "Tryk på knappen Upload for at starte", "Aloita painamalla Upload painiketta", "Klik op de Upload button om te starten", "Presionar la tecla Upload para iniciar", "Tryck Uppladdning för att starta", "Trykk Opplasting for å starte"}

    ''' <summary>
    ''' Prompt to press Download to begin.
    ''' </summary>
    Public Text84() As String = {"Premi il tasto Download per iniziare", "Push the Download button to begin", "Appuyer sur la touche Télécharg. pour commencer", _
    "Zum Start auf die Schaltfläche Download klicken", "Prima a tecla Download para iniciar", "Tryk på knappen Download for at starte", "Aloita painamalla Download painiketta", "Klik op de Download button om te starten", "Presionar la tecla Download para iniciar", "Tryck Nedladdning för att starta", "Trykk Nedlasting for å starte"}

    ''' <summary>
    ''' Warning that some columns hold duplicate or missing values; Text124 names the single
    ''' duplicate found.
    ''' </summary>
    Public Text85() As String = {"ATTENZIONE: Esistono colonne con valori duplicati o mancanti", "WARNING: Some columns have duplicate or missing values", _
        "ATTENTION: Certaines colonnes ont des valeurs dupliquées ou absentes", "ACHTUNG: Es existieren Spalten mit doppelten oder fehlenden Werten", "ATENÇÃO: Existem colunas com valores duplicados ou faltantes", "ADVARSEL: Der findes kolonner med dobbelte eller manglende værdier", _
        "HUOM.: Kaksinkertaistetuille ja puuttuville arvoille on olemassa sarakkeet", "WAARSCHUWING: Sommige gegevens zijn dubbel of zijn niet ingevuld", "ATENCIÓN: Existen columnas con valores duplicados o que faltan", "OBS: Det finns kolumner med lika eller saknade värden", "OBS: Det finnes kolonner med like eller savnede verdier"}

    ''' <summary>
    ''' "Connection..." progress text, shorter than Text38.
    ''' </summary>
    Public Text86() As String = {"Connessione...", "Connection...", "Connexion...", "Verbindung...", "Conexão...", "Forbindelse...", "Yhteys...", "Aansluiting...", "Conexión...", "Anslutning...", "Tilkobling..."}

    ''' <summary>
    ''' In Windows Forms text, &amp; marks the next letter as the access key, so "&amp;Download" is
    ''' shown as Download with Alt+D. The Italian and French entries have no &amp;, so they get no
    ''' access key.
    ''' </summary>
    Public Text87() As String = {"Download", "&Download", "Télécharg.", "&Download", "&Download", "&Download", "&Download", "&Download", "&Download", "&Nedladdning", "&Nedlasting"}

    ''' <summary>
    ''' Asks whether to delete the directory because it must be empty; Text98 states the same rule
    ''' without asking.
    ''' </summary>
    Public Text88() As String = {"ATTENZIONE: Questa fase richiede che la rubrica sia vuota,si desidera cancellarla?", "WARNING:This process requires an empty directory,do you want to delete all directory entries?", _
        "ATTENTION:Cette étape requiert que le répertoire soit vide,désirez-vous l'effacer?", "ACHTUNG:Dieser Schritt erfordert,dass das Telefonbuch leer ist.Möchten Sie dieses löschen?", _
        "ATENÇÃO:Esta fase exige que a rubrica esteja vazia,quer apagar?", "ADVARSEL:Denne fase kræver,at rubrikken er tom. Ønsker du at slette den?", "HUOM.: Tämä vaihe vaatii tyhjän muistion, haluatko poistaa sen?", "WAARSCHUWING:Deze bewerking vereist een leeg geheugen,wilt u alle verwijderen?", _
        "ATENCIÓN:Esta fase requiere que el directorio esté vacío,desea borrarlo?", "VARNING: Denna åtgärd kräver ett tomt register. Vill du radera alla poster ur registret?", "ADVARSEL: Denne operasjonen krever et tomt register, vil du slette hele registeret?"}

    ''' <summary>
    ''' Warning that the directory is empty.
    ''' </summary>
    Public Text89() As String = {"ATTENZIONE: La rubrica è vuota", "WARNING: Directory is empty", "ATTENTION: Le répertoire est vide", "ACHTUNG: Das Telefonbuch ist leer", "ATENÇÃO: A rubrica está vazia", "ADVARSEL: Rubrikken er tom", _
    "HUOM.: Muistio on tyhjä", "WAARSCHUWING: Geheugen is leeg", "ATENCIÓN: El directorio está vacío", "OBS: Registret har inga poster inlagda", "OBS: Registret er tomt"}

    ''' <summary>
    ''' Upload title for model 1249B.
    ''' </summary>
    Public Text90() As String = {"Art.1249B Upload", "Model 1249B Upload", "Upload Art. 1249B", "Upload Art. 1249B", "Art.1249B Upload", "Art.1249B Upload", _
        "Art.1249B Upload", "Model 1249B Upload", "Art.1249B Upload", "SB1249B Uppladdning", "SB1249B Opplasting"}

    ''' <summary>
    ''' "Calling mode:" caption with a colon; Text5 is the uppercase caption.
    ''' </summary>
    Public Text91() As String = {"Modalità di chiamata:", "Calling mode:", "Mode d'appel:", "Rufmodus:", "Modalidade de chamada:", "Opkaldsmetode:", "Soittomuoto:", "Belmode:", "Modalidad de llamada:", "Anrops läge:", "Anropsinnstilling:"}

    ''' <summary>
    ''' Title for model 1249B directory management.
    ''' </summary>
    Public Text92() As String = {"Art.1249B Gestione Rubrica", "Model 1249B directory management", "Art.1249B Gestion Répertoire", "Art. 1249B Telefonbuchverwaltung", "Art.1249B Gestão Rubrica", "Art.1249B Navnemodul", "Art.1249B Muistion hallinta", "Model 1249B directory management", "Art.1249B Gestión Directorio", "SB1249B Register inställningar", "SB1249B Register innstillinger"}

    ''' <summary>
    ''' Warning that names must be sorted alphabetically before download to articles 3042, 3072 or
    ''' 1998; not every language names all three.
    ''' </summary>
    Public Text93() As String = {"ATTENZIONE: Se il  download viene effettuato su moduli Art.3042,3072 oppure 1998 , bisogna eseguire prima un ordinamento alfabetico dei nomi.", "WARNING: The directory names must be sorted in alphabetical order before downloading the data on models 3042, 3072 or 1998 modules.", _
        "ATTENTION: Si le téléchargement est effectué sur les modules Art. 3042, 3072 ou 1998, classer d'abord les noms par ordre alphabétique", "ACHTUNG: Falls der Download auf Module Art. 3042, 3072 oder 1998 ausgeführt wird, müssen die Namen vorher alphabetisch sortiert werden.", _
        "ATENÇÃO: Se o  download for efectuado nos módulos Art.3042,3072 ou 1998 , é preciso executar antes uma ordem alfabética dos nomes.", "ADVARSEL: Hvis der foretages download på modulerne 3042, 3072 eller 1988, skal navnene først inddeles alfabetisk.", _
        "HUOM.: Jos download suoritetaan moduuleissa Art.3042,3072 tai 1998 , on nimet ensin asetettava aakkoselliseen järjestykseen.", "WAARSCHUWING: De namen dienen eerst gesorteerd te worden in alfabetische volgorde alvorens te downloaden bij model 3042.", _
        "ATENCIÓN: Si el download se efectúa en los módulos Art.3042,3072 o 1998,es necesario realizar antes un reordenacion alfabético de los nombres.", "OBS: Om nedladdning utförs på modulerna SB3042, SB3072 eller SB1998 så måste namnlistan sorteras i alfabetisk ordning först.", _
        "OBS: Om nedlasting utføres på modulene SB3042, SB3072 eller SB1998, så må navnlisten sorteres alfabetisk først."}

    ''' <summary>
    ''' Label for sorting the list alphabetically.
    ''' </summary>
    Public Text94() As String = {"Esegui l'ordinamento alfabetico della lista.", "Sort directory database in alphabetical order", "Classer la liste par ordre alphabétique", "Alphabetische Sortierung der Liste ausführen", _
        "Execute a ordem alfabética da lista", "Sortér listen alfabetisk", "Aseta luettelo aakkoselliseen järjestykseen", "Sorteer database in alfabetische volgorde", "Realiza el orden alfabético de la lista", "Sortera register databasen i alfabetisk ordning", "Sorter register databasen alfabetisk"}

    ''' <summary>
    ''' Asks whether to save a changed file before it is overwritten; Text51 asks about unsaved
    ''' changes.
    ''' </summary>
    Public Text95() As String = {"Il file è stato modificato e verrà sovrascritto,si desidera salvarlo?", "The file has changed and will be overwritten, do you want to save it?", _
        "Le fichier a été modifié et il sera écrasé,désirez-vous l'enregistrer", "Die Datei wurde geändert, und wird überschrieben. Möchten Sie sie speichern?", "O arquivo foi modificado e será sebrescrito,quer salvar?", "Filen er ændret og vil blive overskrevet. Ønsker du at gemme?", _
        "Tiedostoa on muutettu ja se päällekirjoitetaan, haluatko tallentaa sen?", "De file is gewijzigd en zal overschreven worden, wilt u opslaan?", "El archivo se ha modificado y se sobrescribirá,desea guardarlo?", "Filen har ändrats och kommer skrivas över. Vill du spara den?", "Filen er endret og vil bli overskrevet. Vil du lagre den?"}

    ''' <summary>
    ''' Progress text while directory users are deleted; Text131 is the password version.
    ''' </summary>
    Public Text96() As String = {"Eliminazione utenti da rubrica in corso...", "Deleting directory users ...", "Elimination de corresp. du répertoire en cours...", _
        "Teilnehmer werden aus Telefonbuch gelöscht...", "Eliminação usuários da rubrica em curso...", "Brugere fjernes fra navnemodulet...", _
        "Käyttäjien poisto muistiosta käynnissä...", "Verwijderen van namen uit de naamindex...", "Eliminación de usuarios del directorio en curso...", "Raderar användare av registret...", "Slett brukerregistret"}

    ''' <summary>
    ''' 18 is NameLenght.
    ''' </summary>
    Public Text97() As String = {"ATTENZIONE: Il campo Nome Utente può contenere nomi con massimo 18 caratteri.", "PLEASE NOTE:Up to 18 characters entries for the User name field.", _
    "ATTENTION: Le champ Nom Correspondant peut contenir des noms ayant au maximum 18 caractères.", "ACHTUNG: Das Feld Teilnehmernamen kann Namen mit maximal 18 Zeichen enthalten.", "ATENÇÃO: O campo Nome Usuário pode conter nomes com no máximo 18 caracteres.", _
    "ADVARSEL: Feltet Brugernavn kan indeholde op til 18 karakterer.", "HUOM.:Käyttäjänimi kentässä olevissa nimissä saa olla enintään 18 merkkiä.", "WAARSCHUWING: Feltet Brugernavn kan indeholde op til 18 karakterer.", "ATENCIÓN: El campo Nombre Usuario puede contener nombres con un máximo de 18 carácteres.", _
    "OBS: Max 18 tecken i Namnfältet", "OBS: Maks 18 tegn i Navnfeltet"}

    ''' <summary>
    ''' Statement that this step needs an empty directory, with no question.
    ''' </summary>
    Public Text98() As String = {"ATTENZIONE: Questa fase richiede che la rubrica sia vuota", "WARNING: This process requires an empty directory", _
        "ATTENTION: Cette étape requiert que le répertoire soit vide", "ACHTUNG: Dieser Schritt erfordert, dass das Telefonbuch leer ist.", "ATENÇÃO: Esta fase exige que a rubrica esteja vazia", _
        "ADVARSEL:Denne fase kræver,at rubrikken er tom.", "HUOM.:Muistio ei ole tyhjä", "WAARSCHUWING:Deze bewerking vereist een leeg geheugen.", _
        "ATENCIÓN:Esta fase requiere que el directorio esté vacío", "VARNING: Denna process kräver ett tomt register", "VARSEL: Denne prosessen krever tomt register"}

    ''' <summary>
    ''' Label for merging the contents of lists.
    ''' </summary>
    Public Text99() As String = {"Somma il contenuto delle liste", "Merging intercom user databases", "Additionner le contenu des listes", "Zusammenfügen von Listen", "Soma ao conteúdo das listas", _
        "Læg listernes indhold sammen", "Laske yhteen listojen sisältö", "Combineren van gebruikersdatabases", "Suma del contenido de las listas", "Synkroniserar databaser", "Synkroniser databasene"}

    ''' <summary>
    ''' 9999 is MaxCodiceComelbus.
    ''' </summary>
    Public Text100() As String = {"Il campo Codice non può essere maggiore di 9999.", "The  value of the Code number field cannot be greater then 9999.", "Le champ Code ne peut pas dépasser 9999.", "Der Wert des Felds Code darf nicht größer als 9999 sein.", _
    "O campo Código não pode ser  maior de 9999.", "Feltet Kode skal have en værdi mellem 1 og 9999.", "Koodikenttä ei voi olla yli 9999.", "De waarde van de belcode kan niet groter zijn dan 9999.", _
    "El campo Código no puede ser mayor de 9999.", "Värdet på Adress numret kan inte vara högre än 9999.", "Verdien på tallet i kode feltet kan ikke overstige 9999."}

    ''' <summary>
    ''' 99 is MaxPlotComelbus.
    ''' </summary>
    Public Text101() As String = {"Il campo Codice non può essere maggiore di 99.", "The  value of the Code number field cannot be greater then 99.", "Le champ Code ne peut pas dépasser 99.", "Der Wert des Felds Code darf nicht größer als 99 sein.", _
    "O campo Código não pode ser  maior de 99.", "Feltet Kode skal have en værdi mellem 1 og 99.", "Koodikenttä ei voi olla yli 99.", "De waarde van de belcode kan niet groter zijn dan 99.", _
    "El campo Código no puede ser mayor de 99.", "Värdet på Adress numret fältet kan inte vara högre än 99.", "Verdien på kode feltet kan ikke overstige 99."}

    ''' <summary>
    ''' All eleven entries are the same "3) Art.", so the Language setting does not change this
    ''' text.
    ''' </summary>
    Public Text102() As String = {"3) Art.", "3) Art.", "3) Art.", "3) Art.", "3) Art.", "3) Art.", "3) Art.", "3) Art.", "3) Art.", "3) Art.", "3) Art."}

    ''' <summary>
    ''' Holds characters outside ASCII, so the source file must be saved in an encoding that keeps
    ''' them.
    ''' </summary>
    Public Text103() As String = {"ATTENZIONE: Non utilizzare caratteri speciali. (ÅÄßÖØÜ)", "WARNING: Do not use special characters. (ÅÄßÖØÜ)", "ATTENTION: NE pas utiliser lettres special. (ÅÄßÖØÜ)", "WARNING: Do not use special characters. (ÅÄßÖØÜ)", "WARNING: Do not use special characters. (ÅÄßÖØÜ)", "ADVARSEL – Der kan ikke benyttes special tegn. (ÅÄßÖØÜ)", "VAROITUS: Älä käytä erikoismerkkejä. (ÅÄßÖØÜ)", "WARNING: Do not use special characters. (ÅÄßÖØÜ)", "WARNING: Do not use special characters. (ÅÄßÖØÜ)", "VARNING: Använd ej special tecken. (ÅÄßÖØÜ)", "ADVARSEL: Ikke benytt spesial tegn.(ÅÄßÖØÜ)"}

    ''' <summary>
    ''' States a 16-character name limit; NameLenght is 18 and no constant in this module holds 16.
    ''' </summary>
    Public Text104() As String = {"ATTENZIONE: Il campo Nome Utente può contenere nomi con massimo 16 caratteri.", "PLEASE NOTE:Up to 16 characters entries for the User name field.", _
    "ATTENTION: Le champ Nom Correspondant peut contenir des noms ayant au maximum 16 caractères.", "ACHTUNG: Das Feld Teilnehmernamen kann Namen mit maximal 16 Zeichen enthalten.", "ATENÇÃO: O campo Nome Usuário pode conter nomes com no máximo 16 caracteres.", _
    "ADVARSEL: Feltet Brugernavn kan indeholde op til 16 karakterer.", "HUOM.:Käyttäjänimi kentässä olevissa nimissä saa olla enintään 16 merkkiä.", "WAARSCHUWING: Feltet Brugernavn kan indeholde op til 16 karakterer.", "ATENCIÓN: El campo Nombre Usuario puede contener nombres con un máximo de 16 carácteres.", _
    "OBS: Max 16 tecken i Namnfältet", "OBS: Maks 16 tegn i Navnfeltet"}

    ''' <summary>
    ''' "Invalid operation" notice.
    ''' </summary>
    Public Text105() As String = {"Operazione non prevista.", "Invalid operation.", "Opération pas valable.", "Nicht erlaubte Operation.", _
          "Operação inválida.", "Forkert operation.", "Virheellinen toiminto.", "Onjuiste operatie.", "Operación no prevista.", "Ogiltig operation.", "Ulovlig operasjon."}

    ''' <summary>
    ''' Short label for the alphanumeric code.
    ''' </summary>
    Public Text106() As String = {"Codice Ind. Alfanum.", "Alphanumeric Code", "Code Alphanumérique", "Alphanumerisch Code", "Código Alfanumérico", _
    "Alfanumérisk Kode", "Alfanumeerinen", "Alfanumeriek", "Código Alfanumérico", "Alfanumerisk", "Alfanumerisk"}

    ''' <summary>
    ''' Warning to use only digits in the indirect code; Text160 also allows the letters A to F.
    ''' </summary>
    Public Text107() As String = {"ATTENZIONE: Utilizzare solo cifre nel campo codice indiretto", "WARNING: You could insert only numbers in indirect code", _
    "ATTENTION: Utiliser uniquement des chiffres dans le champ code indirect", "ACHTUNG: Im Feld 'Indirekter Code' nur Zahlen verwenden", "ATENÇÃO: Utilizar apenas dígitos no campo código indirecto", _
    "PAS PÅ: Brug kun tal i feltet indirekte kode", "HUOMIO: käytä ainoastaan numeroita epäsuoran koodin kentässä", "LET OP: gebruik alleen cijfers in het veld van de indirecte code", _
    "ATENCIÓN: En el campo código indirecto, utilice sólo cifras", "OBSERVERA: Använd endast siffror i fältet för indirekt kod", "MERK: Bruk kun tall i feltet for indirekte kode"}

    ''' <summary>
    ''' Warning that the indirect code field is empty.
    ''' </summary>
    Public Text108() As String = {"ATTENZIONE: Campo codice indiretto vuoto", "WARNING: Indirect code field is empty", "ATTENTION: Champ code indirect vide", "ACHTUNG: Feld 'Indirekter Code' leer", _
    "ATENÇÃO: Campo código indirecto vazio", "PAS PÅ: Felt til indirekte kode tomt", "HUOMIO: epäsuoran koodin kenttä on tyhjä", _
    "LET OP: leeg indirecte code-veld", "ATENCIÓN: Campo código indirecto vacío", "OBSERVERA: Fältet för indirekt kod är tomt", "MERK: Feltet for indirekte kode er tomt"}

    ''' <summary>
    ''' "Indirect code with name" label.
    ''' </summary>
    Public Text109() As String = {"Codice indiretto con nome", "Indirect code with name", "Code indirect avec nom", "Indirekter Code mit Name", "Código indirecto com nome", _
    "Indirekte kode med navn", "Epäsuora koodi ja nimi", "Indirecte code met naam", "Código indirecto con nombre", "Indirekt kod med namn", "Indirekte kode med navn"}

    ''' <summary>
    ''' "Alphanumeric indirect code" label.
    ''' </summary>
    Public Text110() As String = {"Codice indiretto alfanumerico", "Alphanumeric indirect code", "Code indirect alphanumérique", "Indirekter Code alphanumerisch", "Código indirecto alfanumérico", _
    "Indirekte alfanumerisk kode", "Epäsuora aakkosnumeerinen koodi", "Indirecte alfanumerieke code", "Código indirecto alfanumérico", "Alfanumerisk indirekt kod", "Alfanumerisk indirekte kode"}

    ''' <summary>
    ''' "Alphanumeric indirect code with name" label.
    ''' </summary>
    Public Text111() As String = {"Codice indiretto alfanumerico con nome", "Alphanumeric indirect code with name", "Code indirect alphanumérique avec nom", "Indirekter Code alphanumerisch mit Name", "Código indirecto alfanumérico com nome", _
    "Indirekte alfanumerisk kode med navn", "Epäsuora aakkosnumeerinen koodi ja nimi", "Indirecte alfanumerieke code met naam", "Código indirecto alfanumérico con nombre", "Alfanumerisk indirekt kod med namn", "Alfanumerisk indirekte kode med navn"}
    'immo
    Public Text112() As String = {"Immotec standard", "Immotec standard", "Immotec standard", "Immotec standard", "Immotec padrão", _
    "Immotec standard", "Immotec-standardi", "Standaard Immotec", "Immotec estándar", "Immotec standard", "Immotec standard"}

    ''' <summary>
    ''' "Immotec indirect code" label; the Immotec standard label is Text112 just above.
    ''' </summary>
    Public Text113() As String = {"Immotec codice indiretto", "Immotec indirect code", "Immotec code indirect", "Immotec indirekter code", "Immotec código indireto", _
    "Immotec indirekte kode", "Immotec epäsuora koodi", "Immotec indirecte oproepcode", "Immotec código indirecto", "Immotec indirekt adress", "Immotec indirekte adresse"}

    ''' <summary>
    ''' "Key" column label, matching the one-character KeyLenghtImmotec field.
    ''' </summary>
    Public Text114() As String = {"Chiave", "Key", "Clé", "Zugangscode", "Chave", "Nøgle", "Avain", "Sleutel", "Llave", "Nyckel", "Nøkkel"}

    ''' <summary>
    ''' "Article" label; several languages keep the English word.
    ''' </summary>
    Public Text115() As String = {"Articolo", "Article", "Article", "Artikle", "Artigo", "Article", "Article", "Article", "Artículo", "Article", "Article"}

    ''' <summary>
    ''' A key of 1 or 2 is a single character, matching KeyLenghtImmotec = 1.
    ''' </summary>
    Public Text116() As String = {"La Key deve essere 1 o 2", "Key value must be 1 or 2", "La valeur de la Clé doit être 1 ou 2", "Der Zugangscode muss 1 oder 2 lauten", "O valor da chave deve ser 1 ou 2", _
    "Nøglens værdi skal være 1 eller 2", "Avaimen arvon on oltava 1 tai 2", "De waarde van de sleutel moet 1 of 2 zijn", "El valor de la Llave debe ser 1 ó 2", "Nyckelvärdet måste vara 1 eller 2", "Nøkkelverdien må være 1 eller 2"}

    ''' <summary>
    ''' Label for checking directory records.
    ''' </summary>
    Public Text117() As String = {"Controllo record rubrica", "Check names directory records", "Contrôle record répertoire", "Überprüfung der Einträge im Teilnehmerverzeichnis", "Verificar registo agenda", "Kontrol af record adressebog", "Muistion tiedon tarkistus", "Controle record namenregister", "Control registro agenda", "Kontroll av telefonbokslistan", "Kontroll av telefonboklisten"}

    '**********************************************************************************************************************************************
    ' Maschere software AdvancedBDL (Gestione dati 3070...)
    Public Text118() As String = {"Rubrica", "Names directory", "Répertoire", "Teilnehmerverzeichnis", "Agenda", "Adressebog", "Muistio", "Namenregister", "Agenda", "Telefonbok", "Telefonbok"}

    ''' <summary>
    ''' "Password" label.
    ''' </summary>
    Public Text119() As String = {"Password", "Password", "Code d'accès", "Passwort", "Palavra-chave", "Password", "Salasana", "Wachtwoord", "Contraseña", "Lösenord", "Passord"}

    ''' <summary>
    ''' "Advanced" label.
    ''' </summary>
    Public Text120() As String = {"Avanzate", "Advanced", "Avancées", "Erweiterte Funktionen", "Avançadas", "Fortsæt", "Laajennetut", "Geavanceerd", "Avanzadas", "Avancerade", "Gå videre"}

    ''' <summary>
    ''' Label for importing a CSV file; Text147 to Text153 are the options of that import.
    ''' </summary>
    Public Text121() As String = {"Importa file CSV", "Import CSV file", "Importer fichier CSV", "CSV-Datei importieren", "Importar ficheiro CSV", "Importér CSV-fil", "Tuo CSV-tiedosto", "CSVbestand importeren", "Importar archivo CSV", "Importera CSVfil", "Importer CSV-fil"}

    ''' <summary>
    ''' "Order by" caption.
    ''' </summary>
    Public Text122() As String = {"Ordina per", "Order by", "Ordonner par", "Sortieren nach", "Ordenar por", "Bestil til", "Järjestelyperuste", "Sorteren op", "Ordenar por", "Ordna efter", "Ordne etter"}

    ''' <summary>
    ''' Shown when the name list is correctly formatted; Text136 is the password version.
    ''' </summary>
    Public Text123() As String = {"Lista nomi formattata correttamente!", "Names directory well formatted!", _
    "Liste noms correctement formatée!", "Namensliste korrekt formatiert!", "Lista nomes formatada correctamente!", "Listen navne korrekt formateret!", "Nimiluettelo on formatoitu oikein!", _
    "De namenlijst is correct geformatteerd!", "¡Lista de nombres formateada correctamente!", "Namnlistan korrekt formaterad!", "Navnelisten er riktig formatert!"}

    ''' <summary>
    ''' Ends with a colon and a space so that the duplicated value can follow.
    ''' </summary>
    Public Text124() As String = {"Valore duplicato: ", "Duplicated value: ", "Valeur copiée: ", "Wert doppelt: ", "Valor duplicado: ", "Dobbelt værdi: ", _
    "Kaksi kertaa esiintyvä arvo: ", "Verdubbelde waarde: ", "Valor duplicado: ", "Fördubblat värde: ", "Fordoblet verdi: "}

    ''' <summary>
    ''' Shown when the maximum number of characters is reached.
    ''' </summary>
    Public Text125() As String = {"Numero massimo di caratteri raggiunto", "Maximum char number reached", "Nombre maximum de caractères atteint", "Max. Zeichenzahl erreicht", _
    "Número máximo de caracteres atingido", "Maksimalt antal karakterer nået", "Maksimaalinen merkkimäärä saavutettu", _
    "Maximaal aantal tekens bereikt", "Se ha alcanzado el número máximo de caracteres", "Det maximala antalet tillåtna tecken har uppnåtts", "Maks. antall tillatte tegn nådd"}

    ''' <summary>
    ''' Shown when the name list does not match the current settings; Text127 is the password
    ''' version.
    ''' </summary>
    Public Text126() As String = {"Lista nomi incompatibile con i parametri correnti!", "Names directory not compatible with current settings!", _
    "Liste noms incompatible avec les paramètres courants!", "Namensliste nicht mit den aktuellen Parametern kompatibel!", "Lista nomes incompatível com os parâmetros actuais!", _
    "Listen navne uforenelig med de aktuelle parametre!", "Nimiluettelo ei täsmää nykyisten parametrien kanssa!", "Namenlijst niet compatibel met huidige parameters!", _
    "¡Lista de nombres incompatible con los parámetros actuales!", "Namnlistan är inte kompatibel med aktuella parametrar", "Navnelisten er ikke forenlig med aktuelle parametre!"}

    ''' <summary>
    ''' Shown when the password list does not match the current settings.
    ''' </summary>
    Public Text127() As String = {"Lista password incompatibile con i parametri correnti!", "Password list not compatible with current settings!", _
    "Liste codes d'accès incompatible avec les paramètres courants!", "Passwortliste nicht mit den aktuellen Parametern kompatibel!", "Lista palavras-chave incompatível com parâmetros actuais!", _
    "Listen passwords uforenelig med  de aktuelle parametre!", "Salasanaluettelo ei täsmää nykyisten parametrien kanssa!", "Wachtwoordenlijst niet compatibel met huidige parameters!", _
    "¡Lista de contraseñas incompatible con los parámetros actuales!", "Lösenordslistan är inte kompatibel med aktuella parametrar!", "Passordlisten er ikke forenlig med aktuelle parametre!"}

    ''' <summary>
    ''' Label for saving the password list.
    ''' </summary>
    Public Text128() As String = {"Salva la lista di password", "Save password list", "Sauvegarder la liste de codes d'accès", "Passwortliste speichern", "Guardar a lista de palavras-chave", _
    "Gem listen passwords", "Tallenna salasanaluettelo", "Wachtwoordenlijst opslaan", "Guardar la lista de contraseñas", "Spar lösenordslistan", "Lagre passordlisten"}

    ''' <summary>
    ''' Shown when the password capacity is reached.
    ''' </summary>
    Public Text129() As String = {"E' stata raggiunta la quantità massima di password", "Password capacity has been reached", "La quantité maximum de codes d'accès a été atteinte", "Maximale Anzahl Passwörter erreicht", _
    "Foi atingida a quantidade máxima de palavras-chave", "Det maksimale antal passwords er nået", "Salasanojen maksimimäärä on saavutettu", "Het maximale aantal wachtwoorden is bereikt", "Se ha alcanzado el número máximo de contraseñas", "Det maximala antalet tillåtna lösenord har uppnåtts", "Maks. antall tillatte passord er nådd"}

    ''' <summary>
    ''' Notice that the password list is empty.
    ''' </summary>
    Public Text130() As String = {"Lista password vuota", "Password list empty", "Liste codes d'accès vide", "Passwortliste leer", "Lista palavras-chave vazia", _
    "Listen passwords tom", "Salasanaluettelo tyhjä", "Lege wachtwoordenlijst", "Lista de contraseñas vacía", "Lösenordslistan är tom", "Passordlisten er tom"}

    ''' <summary>
    ''' Progress text while passwords are deleted; each entry ends with " ...".
    ''' </summary>
    Public Text131() As String = {"Eliminazione password in corso ...", "Deleting password list ...", "Élimination codes d'accès en cours ...", "Passwort wird gelöscht ...", "A eliminar palavra-chave ...", _
    "Fjern igangværende password ...", "Salasanan poisto käynnissä ...", "Bezig met wissen van wachtwoord ...", "Eliminación de contraseña en curso ...", "Radering av lösenord pågår ...", "Sletting av passord pågår ..."}

    ''' <summary>
    ''' Progress prefix ending in a space so that a password number can follow.
    ''' </summary>
    Public Text132() As String = {"Ricezione password ", "Uploading password ", "Réception code d'accès ", "Annahme des Passworts ", "Recepção palavra-chave ", _
    "Modtagelse af password ", "Salasanan vastaanotto ", "Ontvangst wachtwoord ", "Recepción contraseña ", "Mottagning av lösenord ", "Mottagelse av passord "}

    ''' <summary>
    ''' Label for checking the password list.
    ''' </summary>
    Public Text133() As String = {"Controlla la lista di password", "Check password list", "Contrôler la liste de codes d'accès", "Passwortliste kontrollieren", "Verificar lista de palavras-chave", _
    "Kontrollér listen passwords", "Tarkista salasanaluettelo", "Wachtwoordenlijst controleren", "Controlar la lista de contraseñas", "Kontrollera lösenordslistan", "Kontroller passordlisten"}

    ''' <summary>
    ''' Question asked before deleting all passwords.
    ''' </summary>
    Public Text134() As String = {"Questa procedura elimina tutte le password dalla lista, procedere?", "This process will delete all passwords stored in the list, do you want to continue?", "Cette procédure élimine tous les codes d'accès de la liste, continuer?", _
    "Hiermit löschen Sie sämtliche Passwörter aus der Liste. Möchten Sie fortfahren?", "Este procedimento elimina todas as palavras-chave, continuar?", "Denne procedure fjerner alle passwords fra listen, vil du fortsætte?", "Tällä toiminnolla poistetaan kaikki salasanat luettelosta. Jatkatko?", "Deze procedure wist alle wachtwoorden uit de lijst, doorgaan?", "Con este procedimiento se eliminarán todas las contraseñas de la lista, ¿desea continuar?", "Denna procedur raderar alla lösenord från listan. Fortsätta?", "Denne prosedyren fjerner alle passordene fra listen, fortsette?"}

    ''' <summary>
    ''' Shown when a character is not allowed.
    ''' </summary>
    Public Text135() As String = {"Carattere non consentito!", "Character not allowed!", "Caractère non permis!", "Buchstabe nicht zulässig!", "Carácter não autorizado!", "Karakter ikke tilladt!", "Kielletty merkki!", "Niet-toegestaan teken!", "¡Carácter no válido!", "Icke tillåtet tecken!", "Tegnet er ikke tillatt!"}

    ''' <summary>
    ''' Shown when the password list is correctly formatted.
    ''' </summary>
    Public Text136() As String = {"Lista password formattata correttamente!", "Password list well formatted!", "Liste codes d'accès correctement formatée!", _
    "Passwortliste korrekt formatiert!", "Lista palavras-chave formatada correctamente!", "Listen passwords formateret korrekt!", "Salasanaluettelo on formatoitu oikein!", "De wachtwoordenlijst is correct geformatteerd!", "¡Lista de contraseñas formateada correctamente!", "Lösenordslistan är korrekt formaterad!", "Passordlisten er riktig formatert!"}

    ''' <summary>
    ''' Shown when a file type is not supported.
    ''' </summary>
    Public Text137() As String = {"Tipo di file non gestito. Controllare il nome e riprovare.", "File type not supported. Please check the name and try again.", "Type de fichier non géré. Contrôler le nom et réessayer.", "Dateityp nicht unterstützt. Den Titel überprüfen und dann den Vorgang wiederholen.", "Tipo de ficheiro não gerido. Verificar o nome e voltar a tentar.", "Filtype ikke understøttet. Kontrollér navnet og forsøg igen.", "Tiedostotyyppi ei käy. Tarkista nimi ja yritä uudelleen.", "Dit bestandstype wordt niet beheerd. Controleer de naam en probeer het opnieuw.", "Tipo de archivo no gestionado. Controle el nombre e inténtelo de nuevo.", "Denna filtyp kan inte hanteras. Kontrollera namnet och försök igen.", "Denne filtypen kan ikke behandles. Kontroller navnet og prøv igjen."}

    ''' <summary>
    ''' Shown when the named file does not exist.
    ''' </summary>
    Public Text138() As String = {"Il file caricato è inesistente. Controllare il nome e riprovare.", "The file provided doesn't exist. Please check the name and try again.", _
    "Le fichier chargé est inexistant. Contrôler le nom et réessayer.", "Die aufgerufene Datei existiert nicht. Den Titel überprüfen und dann den Vorgang wiederholen.", "O ficheiro carregado não existe. Verificar o nome e voltar a tentar.", "Den oploadede fil eksisterer ikke. Kontrollér navnet og forsøg igen.", "Ladattua tiedostoa ei ole olemassa. Tarkista nimi ja yritä uudelleen.", "Het geladen bestand bestaat niet. Controleer de naam en probeer het opnieuw.", "El archivo cargado no existe. Controle el nombre e inténtelo de nuevo.", "Den laddade filen existerar inte. Kontrollera namnet och försök igen.", "Den opplastede filen eksisterer ikke. Kontroller navnet og prøv igjen."}

    ''' <summary>
    ''' "Disabled" label.
    ''' </summary>
    Public Text141() As String = {"Disabilitato", "Disabled", "Invalidé", "Deaktiviert", "Desactivado", "Deaktiveret", "Estetty", "Uitgeschakeld", "Inhabilitado", "Avaktiverad", "Deaktivert"}

    ''' <summary>
    ''' Import error for the name column; Text142 to Text146 follow the same column order as
    ''' Text148, Text149, Text150, Text151 and Text152.
    ''' </summary>
    Public Text142() As String = {"Errore nell'importazione della colonna campo nome", "Error importing name field column", "Erreur durant l'importation colonne champ nom", "Fehler bei Import des Spaltenfelds Name", "Erro ao importar a coluna do campo nome", "Fejl ved importen af kolonnen til navnefelt", "Virhe nimikenttä-sarakkeen tuonnissa", "Fout bij het importeren van het kolomveld naam", "Error al importar columna campo nombre", "Fel vid import av kolumnfält för namn", "Feil ved importering av kolonnefelt for navn"}

    ''' <summary>
    ''' Import error for the SB code column.
    ''' </summary>
    Public Text143() As String = {"Errore nell'importazione della colonna campo codice SB", "Error importing SB code field column", "Erreur durant l'importation colonne champ code SB", "Fehler bei Import des Spaltenfelds SB Teilnehmercode", "Erro ao importar a coluna do campo código SB", "Fejl ved importen af kolonnen til kodefelt SB", "Virhe SB-koodikenttä-sarakkeen tuonnissa", "Fout bij het importeren van het kolomveld SB-code", "Error al importar columna campo código SB", "Fel vid import av kolumnfält för SB-kod", "Feil ved importering av kolonnefelt for SB-kode"}

    ''' <summary>
    ''' Import error for the zone code column.
    ''' </summary>
    Public Text144() As String = {"Errore nell'importazione della colonna campo codice Zona", "Error importing Zone code field column", "Erreur durant l'importation colonne champ code Zone", "Fehler bei Import des Spaltenfelds Zonencode", "Erro ao importar a coluna do campo código zona", "Fejl ved importen af kolonnen til kodefelt Område", "Virhe aluekoodikenttä-sarakkeen tuonnissa", "Fout bij het importeren van het kolomveld Zone", "Error al importar columna campo código Zona", "Fel vid import av kolumnfält för områdeskod", "Feil ved importering av kolonnefelt for områdekode"}

    ''' <summary>
    ''' Import error for the indirect code column.
    ''' </summary>
    Public Text145() As String = {"Errore nell'importazione della colonna campo codice Indiretto", "Error importing Indirect code field column", "Erreur durant l'importation colonne champ code indirect", "Fehler bei Import des Spaltenfelds Indirekter Code", "Erro ao importar a coluna do campo código indirecto", "Fejl ved importen af kolonnen til kodefelt Indirekte", "Virhe epäsuoran koodin kenttä -sarakkeen tuonnissa", "Fout bij het importeren van het kolomveld Indirecte code", "Error al importar columna campo código Indirecto", "Fel vid import av kolumnfält för indirekt kod", "Feil ved importering av kolonnefelt for indirekte kode"}

    ''' <summary>
    ''' Import error for the key column.
    ''' </summary>
    Public Text146() As String = {"Errore nell'importazione della colonna campo Chiave", "Error importing Key field column", "Erreur durant l'importation colonne champ clé", "Fehler bei Import des Spaltenfelds Zugangscode", "Erro ao importar a coluna do campo chave", "Fejl ved importen af kolonnen til feltet Nøgle", "Virhe avainkenttä-sarakkeen tuonnissa", "Fout bij het importeren van het kolomveld Sleutel", "Error al importar columna campo Llave", "Fel vid import av kolumnfält för nyckel", "Feil ved importering av kolonnefelt for nøkkel"}

    ''' <summary>
    ''' Option to skip the first row of the worksheet.
    ''' </summary>
    Public Text147() As String = {"Scarta la prima riga del foglio di lavoro", "Discard the first worksheet row", "Éliminer la première ligne de la feuille de travail", "Erste Zeile des Arbeitsblatts überspringen", "Descartar primeira linha da folha de cálculo", "Fjern den første linje på regnearket", "Poista välilehden ensimmäinen rivi", "De eerste regel van het werkblad niet verwerken", "Descartar la primera línea de la hoja de trabajo", "Ta bort den första raden i arbetsbladet", "Fjern den første raden på arbeidsarket"}

    ''' <summary>
    ''' Position caption for the name column.
    ''' </summary>
    Public Text148() As String = {"Posizione colonna Nome", "Column Name position", "Position colonne Nom", "Position der Spalte Name", "Posição da coluna nome", "Position for kolonnen Navn", "Nimi-sarakkeen paikka", "Positie kolom Naam", "Posición columna Nombre", "Kolumnläge för namn", "Kolonneposisjon for navn"}

    ''' <summary>
    ''' Position caption for the direct code column.
    ''' </summary>
    Public Text149() As String = {"Posizione colonna codice diretto", "Column Direct code position", "Position colonne code direct", "Position der Spalte Direkter Code", "Posição da coluna código directo", "Position for kolonnen direkte kode", "Suora koodi -sarakkeen paikka", "Positie kolom directe code", "Posición columna código directo", "Kolumnläge för direktkod", "Kolonneposisjon for direkte kode"}

    ''' <summary>
    ''' Position caption for the zone code column.
    ''' </summary>
    Public Text150() As String = {"Posizione colonna codice di zona", "Column Zone position", "Position colonne code de zone", "Position der Spalte Zonencode", "Posição da coluna código de zona", "Position for kolonnen områdekode", "Aluekoodi-sarakkeen paikka", "Positie kolom zonecode", "Posición columna código de zona", "Kolumnläge för områdeskod", "Kolonneposisjon for områdekode"}

    ''' <summary>
    ''' Position caption for the indirect code column.
    ''' </summary>
    Public Text151() As String = {"Posizione colonna codice indiretto", "Column Indirect code position", "Position colonne code indirect", "Position der Spalte Indirekter Code", "Posição da coluna código indirecto", _
    "Position for kolonnen indirekte kode", "Epäsuora koodi -sarakkeen paikka", "Positie kolom indirecte code", "Posición columna código indirecto", "Kolumnläge för indirekt kod", "Kolonneposisjon for indirekte kode"}

    ''' <summary>
    ''' Position caption for the Immotec key column.
    ''' </summary>
    Public Text152() As String = {"Posizione colonna chiave Immotec", "Column Immotec Key position", "Position colonne clé Immotec", "Position der Spalte Immotec Zugangscode", "Posição da coluna chave Immotec", _
    "Position for kolonnen Immotec-nøgle", "Immotec-avain-sarakkeen paikka", "Positie kolom Immotec-sleutel", "Posición columna llave Immotec", "Kolumnläge för Immotec nyckel", "Kolonneposisjon for Immotec-nøkkel"}

    ''' <summary>
    ''' Caption for choosing the worksheet of the selected file.
    ''' </summary>
    Public Text153() As String = {"Foglio di lavoro del file selezionato", "Worksheet of selected file", "Feuille de travail du fichier sélectionnée", "Arbeitsblatt der gewählten Datei", _
    "Folha de cálculo do ficheiro seleccionado", "Regneark til den valgte fil", "Valitun tiedoston välilehti", "Werkblad van het geselecteerde bestand", _
    "Hoja de trabajo del archivo seleccionado", "Arbetsblad till den valda filen", "Arbeidsark til valgt fil"}

    ''' <summary>
    ''' Option to enable the welcome message; its command letter is CMD_WELCOME_MSG.
    ''' </summary>
    Public Text154() As String = {"Abilita messaggio iniziale", "Enable welcome message", "Valider message de bienvenue", "Begrüßungstext aktivieren", "Activar mensagem de boas-vindas", _
         "Aktivér velkomstmeddelelsen", "Aktivoi tervetuloviesti", "Welkomsbericht inschakelen", "Habilitar mensaje de bienvenida", "Aktivera välkomstmeddelandet", "Aktiver velkomstmelding"}

    ''' <summary>
    ''' Each entry is two lines joined with vbCrLf: at most 10 characters per row and at most 4
    ''' rows.
    ''' </summary>
    Public Text155() As String = {"Inserire al massimo 10 caratteri per riga," & vbCrLf & "inserire al massimo 4 righe", "Insert a maximum of 10 characters each row," & vbCrLf & "insert a maximum of 4 rows", _
    "Saisir au maximum 10 caractères par ligne," & vbCrLf & "saisir au maximum 4 lignes", "Max. 10 Zeichen pro Zeile eingeben," & vbCrLf & "Max. 4 Zeilen eingeben", "Introduzir no máximo 10 caracteres por linha," & vbCrLf & "introduzir no máximo 4 linhas", _
    "Indsæt maksimalt 10 karakterer pr. linje," & vbCrLf & "indsæt maksimalt 4 linjer", "Syötä korkeintaan 10 merkkiä riviä kohden," & vbCrLf & "syötä korkeintaan 4 riviä", "Maximaal 10 tekens per regel invoeren," & vbCrLf & "maximaal 4 regels invoeren", "Introduzca un máximo de 10 caracteres por línea," & vbCrLf & "en un máximo de 4 líneas", "Skriv högst 10 tecken per rad," & vbCrLf & "skriv högst 4 rader", "Skriv inn maks. 10 tegn pr. rad," & vbCrLf & "legg inn maks. 4 rader"}

    ''' <summary>
    ''' Option to customize the insert-code message; its commands are CMD_INSCODE_8PT_MSG and
    ''' CMD_INSCODE_14PT_MSG.
    ''' </summary>
    Public Text156() As String = {"Personalizza messaggio di inserimento codice", "Personalize insert code message", "Personnaliser message de saisie code", "Individuelle Meldung für die Codeeingabe definieren", "Personalizar mensagem de introdução de código", "Tilpas meddelelsen til indsættelse af kode", "Räätälöi koodinsyöttöviestiä", "Invoerbericht van code aanpassen", "Personalizar mensaje de introducción del código", "Anpassa meddelandet skriv in kod", "Personaliser melding ved kode-innskriving"}

    ''' <summary>
    ''' Per-row limit of 16 characters; Text158, Text164 and Text165 state 10, 12 and 7.
    ''' </summary>
    Public Text157() As String = {"Max 16 caratteri ciascuna riga", "Insert a maximum of 16 characters each row", "Saisir au maximum 16 caractères par ligne", "Max. 16 Zeichen pro Zeile eingeben", "Introduzir no máximo 16 caracteres por linha", "Indsæt maksimalt 16 karakterer pr. linje", "Syötä korkeintaan 16 merkkiä riviä kohden", "Maximaal 16 tekens per regel invoeren", "Introduzca un máximo de 16 caracteres por línea", "Skriv högst 16 tecken per rad", "Skriv inn maks. 16 tegn pr. rad"}

    ''' <summary>
    ''' Per-row limit of 10 characters.
    ''' </summary>
    Public Text158() As String = {"Max 10 caratteri ciascuna riga", "Insert a maximum of 10 characters each row", "Saisir au maximum 10 caractères par ligne", "Max. 10 Zeichen pro Zeile eingeben", "Introduzir no máximo 10 caracteres por linha", "Indsæt maksimalt 10 karakterer pr. linje", "Syötä korkeintaan 10 merkkiä riviä kohden", "Maximaal 10 tekens per regel invoeren", "Introduzca un máximo de 10 caracteres por línea", "Skriv högst 10 tecken per rad", "Skriv inn maks. 10 tegn pr. rad"}

    ''' <summary>
    ''' Warning that the supercode must not appear in the password list.
    ''' </summary>
    Public Text159() As String = {"ATTENZIONE: Verificare che il SUPERCODICE non sia utilizzato nella lista di password", "WARNING: Please check that SUPERCODE is not used in the password list", _
        "ATTENTION: Vérifier que le CODE MAITRE n'est pas utilisé dans la liste de codes d'accès", "ACHTUNG: Sicherstellen, dass der SUPERCODE nicht in der Passwortliste enthalten ist", "ATENÇÃO: Verificar se o SUPERCÓDIGO não é utilizado na lista de palavras-chave", _
        "PAS PÅ: Kontrollér at SUPERKODEN ikke er brugt på listen passwords", "HUOMIO: tarkista, että SUPERKOODI ei ole käytössä salasanaluettelossa", "LET OP: controleer of de SUPERCODE niet gebruikt is in de wachtwoordenlijst", _
        "ATENCIÓN: compruebe que el SUPERCÓDIGO no esté siendo utilizado en la lista de contraseñas", "OBSERVERA: Kontrollera att SUPERKODEN inte används i lösenordslistan", "MERK: Kontroller at SUPERKODEN ikke er brukt i passordlisten"}

    ''' <summary>
    ''' Allows digits and the letters A to F in the indirect code, the sixteen hexadecimal digits.
    ''' </summary>
    Public Text160() As String = {"ATTENZIONE: Utilizzare solo cifre o lettere dalla A alla F nel campo codice indiretto", "WARNING: You could insert only numbers or characters from A to F in indirect code", _
        "ATTENTION: Utiliser uniquement des chiffres ou des lettres de A à F dans le champ code indirect", "ACHTUNG: Im Feld Indirekter Code nur Buchstaben von A bis F verwenden", "ATENÇÃO: Utilizar apenas dígitos ou letras de A a F no campo código indirecto", _
        "PAS PÅ: Brug kun tal og bogstaver fra A til F i feltet indirekte kode", "HUOMIO: käytä ainoastaan numeroita tai kirjaimia A-F epäsuoran koodin kentässä", "LET OP: gebruik alleen cijfers of letters van A tot F in het veld indirecte code", _
        "ATENCIÓN: En el campo código indirecto, utilice sólo cifras o letras de la A a la F", "OBSERVERA: Använd endast siffror eller bokstäver mellan A och F i fältet för indirekt kod", "MERK: Bruk kun tall og bokstaver fra A til F i feltet for indirekte kode"}

    ''' <summary>
    ''' 500 is MaxPlotSimplebus, although the text names the Code field.
    ''' </summary>
    Public Text161() As String = {"Il campo Codice non può essere maggiore di 500.", "The  value of the Code number field cannot be greater then 500.", "Le champ Code ne peut pas dépasser 500.", "Der Wert des Felds Code darf nicht größer als 500 sein.", _
    "O campo Código não pode ser  maior de 500.", "Feltet Kode skal have en værdi mellem 1 og 500.", "Koodikenttä ei voi olla yli 500.", "De waarde van de belcode kan niet groter zijn dan 500.", _
    "El campo Código no puede ser mayor de 500.", "Värdet på Adress numret fältet kan inte vara högre än 500.", "Verdien på kode feltet kan ikke overstige 500."}

    ''' <summary>
    ''' Option to customize the scroll-names message; its commands are the SCROLLNAMES pair.
    ''' </summary>
    Public Text162() As String = {"Personalizza messaggio scorri nomi", "Personalize scroll names message", "Personnaliser message défilement noms", "Individuelle Meldung für das Durchtippen der Namen definieren", "Personalizar mensagem percorrer nomes", "Tilpas meddelelsen rul navne", "Räätälöi nimienselausviestiä", "Bericht zoek in lijst aanpassen", "Personalizar mensaje deslizar nombres", "Anpassa meddelandet bläddra bland namn", "Personaliser melding ved gjennomløp av navn"}

    ''' <summary>
    ''' Option to customize the find-name message; its commands are the FINDNAME pair.
    ''' </summary>
    Public Text163() As String = {"Personalizza messaggio cerca nome", "Personalize find name message", "Personnaliser message chercher nom", "Individuelle Meldung für die Namenssuche definieren", "Personalizar mensagem procurar nome", "Tilpas meddelelsen søg navn", "Räätälöi nimenetsintäviestiä", "Bericht zoek naam aanpassen", "Personalizar mensaje buscar nombre", "Anpassa meddelandet sök namn", "Personaliser melding ved navnesøk"}

    ''' <summary>
    ''' Per-row limit of 12 characters.
    ''' </summary>
    Public Text164() As String = {"Max 12 caratteri ciascuna riga", "Insert a maximum of 12 characters each row", "Saisir au maximum 12 caractères par ligne", "Max. 12 Zeichen pro Zeile eingeben", "Introduzir no máximo 12 caracteres por linha", "Indsæt maksimalt 12 karakterer pr. linje", "Syötä korkeintaan 12 merkkiä riviä kohden", "Maximaal 12 tekens per regel invoeren", "Introduzca un máximo de 12 caracteres por línea", "Skriv högst 12 tecken per rad", "Skriv inn maks. 12 tegn pr. rad"}

    ''' <summary>
    ''' Per-row limit of 7 characters, the smallest of the four per-row texts.
    ''' </summary>
    Public Text165() As String = {"Max 7 caratteri ciascuna riga", "Insert a maximum of 7 characters each row", "Saisir au maximum 7 caractères par ligne", "Max. 7 Zeichen pro Zeile eingeben", "Introduzir no máximo 7 caracteres por linha", "Indsæt maksimalt 7 karakterer pr. linje", "Syötä korkeintaan 7 merkkiä riviä kohden", "Maximaal 7 tekens per regel invoeren", "Introduzca un máximo de 7 caracteres por línea", "Skriv högst 7 tecken per rad", "Skriv inn maks. 7 tegn pr. rad"}

    ''' <summary>
    ''' "Code TOP" label, which keeps the word TOP in every language.
    ''' </summary>
    Public Text166() As String = {"Codice TOP", "Code TOP", "Code TOP", "Code TOP", "Código TOP", "Kode TOP", "Koodi TOP", "Code nummer TOP", "Código TOP", "Adress TOP", "Adresse TOP"}

    ''' <summary>
    ''' "Zone" label, the last Text array in the module.
    ''' </summary>
    Public Text167() As String = {"Zona", "Zone", "Zone", "Zone", "Zona", "Område", "Alue", "Zone", "Zona", "Område", "Område"}
#End Region

End Module
