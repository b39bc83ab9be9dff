''' <summary>
''' Holds the program's shared state as public module fields and structures, declares the native
''' Windows functions the program calls, and provides the startup routine Main along with small
''' file, string and process helpers. Main fills the country, clock and calendar tables, sets
''' actpfad to the executable's folder, and reads datenpfad.txt, usb_stick.txt and wartung.txt from
''' that folder. It then checks the single-instance flag in multi_pdp.ini and runs the main window.
''' Every helper that builds a file name from actpfad needs Main to have set it first, because an
''' empty actpfad makes the trailing-backslash test throw. The path helpers find their separators
''' through Rinstr. Failures show up either through Try blocks with a message box or through On
''' Error handlers that call ShowError, while IsEXERunning, SetKey and Rinstr swallow errors without
''' a message.
''' </summary>
Module Module1

    ''' <summary>
    ''' A Declare statement without an Ansi, Unicode or Auto modifier marshals its strings as ANSI
    ''' text in the system code page. That is why the Win32 functions in this module are bound to
    ''' their A entry points through Alias. Text with characters outside that code page is converted
    ''' lossily on the way in and out.
    ''' </summary>
    Declare Function Get_PK_String_FL Lib "PK_Exchange.dll" (ByVal Lieferscheinnummer As String) As String
    ''' <summary>
    ''' CreateOID in this module gets its GUID text from System.Guid.NewGuid and does not go through
    ''' this entry point or StringFromGUID2, so changing these two declarations does not change that
    ''' function's result.
    ''' </summary>
    Declare Function CoCreateGuid Lib "OLE32.dll" (guid As tGUID) As Long
    ''' <summary>
    ''' StringFromGUID2 writes the text form of a GUID into the caller's buffer and returns the
    ''' number of characters written, including the terminating null. It returns 0 when lMax is too
    ''' small, so lpszString must already hold at least lMax characters before the call.
    ''' </summary>
    Declare Function StringFromGUID2 Lib "OLE32.dll" (guid As tGUID, ByVal lpszString As String, ByVal lMax As Long) As Long
    ''' <summary>
    ''' ShellExecute reports success with a return value greater than 32, and values of 32 and below
    ''' are error codes. A caller therefore has to compare against 32 rather than test for zero or
    ''' nonzero. nShowCmd takes the usual window show values.
    ''' </summary>
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Long, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Long) As Long


    ''' <summary>
    ''' wCommand chooses the help action and dwData carries an argument whose meaning depends on
    ''' that action; hWnd names the window that owns the help session.
    ''' </summary>
    Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal hWnd As Long, ByVal lpHelpFile As String, ByVal wCommand As Long, ByVal dwData As Long) As Long
    ''' <summary>
    ''' Converts text from the ANSI to the OEM code page. lpszDst must hold at least as many
    ''' characters as lpszSrc, and the same string may be passed for both.
    ''' </summary>
    Declare Function CharToOem Lib "user32" Alias "CharToOemA" (ByVal lpszSrc As String, ByVal lpszDst As String) As Long
    ''' <summary>
    ''' Converts in the other direction to CharToOem, from the OEM into the ANSI code page, under
    ''' the same rule that the destination holds at least as many characters as the source; passing
    ''' one string for both converts it in place.
    ''' </summary>
    Declare Function OemToChar Lib "user32" Alias "OemToCharA" (ByVal lpszSrc As String, ByVal lpszDst As String) As Long
    ''' <summary>
    ''' Returns the number of characters copied without the terminating null. When nSize is too
    ''' small it copies nothing and returns the size needed, so a result larger than nSize means the
    ''' call has to be repeated with a bigger buffer. Load_Programm_Gestartet_Flagge takes the
    ''' Windows folder from the windir environment variable instead.
    ''' </summary>
    Declare Function GetWindowsDirectory Lib "Kernel32" Alias "GetWindowsDirectoryA" _
        (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    ''' <summary>
    ''' Uses the same return convention as GetWindowsDirectory: a count below nSize is the length
    ''' copied, and a larger count is the buffer size required, with nothing written.
    ''' </summary>
    Declare Function GetSystemDirectory Lib "Kernel32" Alias "GetSystemDirectoryA" _
        (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    'Download-Vari
    Declare Function URLDownloadToFile Lib "urlmon.dll" Alias "URLDownloadToFileA" (ByVal pcaller As Long, ByVal szURL As String, ByVal szFilename As String, ByVal dwReserved As Long, ByVal lpfnCB As Long) As Long
    ''' <summary>
    ''' Removing the cache entry first makes the next download of that URL fetch from the server
    ''' instead of returning the cached copy.
    ''' </summary>
    Declare Function DeleteUrlCacheEntry Lib "Wininet.dll" Alias "DeleteUrlCacheEntryA" (ByVal lpszUrlName As String) As Long
    ''' <summary>
    ''' lpReturnedString must be a buffer pre-filled to at least nSize characters. The call returns
    ''' the number of characters copied, not counting the terminating null.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "Kernel32" _
    Alias "GetPrivateProfileStringA" (ByVal lpApplicationName _
    As String, ByVal lpKeyName As String, ByVal lpDefault As _
    String, ByVal lpReturnedString As String, ByVal nSize As _
    Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns nonzero on success. Passing Nothing as lpKeyName removes the whole section, and
    ''' passing Nothing as lpString removes the key.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib _
    "Kernel32" Alias _
    "WritePrivateProfileStringA" (ByVal lpApplicationName As _
    String, ByVal lpKeyName As String, ByVal lpString As _
    String, ByVal lpFileName As String) As Integer

    '##################################################################
    ' Deklarationen EXE-Status
    '##################################################################
    Private Declare Function CloseHandle Lib "Kernel32" (ByVal hObject As Long) As Long
    ''' <summary>
    ''' Declared Private, like the other process functions in this block, so only this module can
    ''' call it. While the process is still running, the exit code reads STILL_ACTIVE (259), which
    ''' cannot be told apart from a process that really ended with code 259.
    ''' </summary>
    Private Declare Function GetExitCodeProcess Lib "Kernel32" (ByVal hProcess As Long, _
    lpExitCode As Long) As Long
    ''' <summary>
    ''' Returns 0 on failure and otherwise a handle that must be released with CloseHandle.
    ''' dwDesiredAccess decides which later calls, such as GetExitCodeProcess, may use that handle.
    ''' </summary>
    Private Declare Function OpenProcess Lib "Kernel32" (ByVal dwDesiredAccess As Long, _
    ByVal bInheritHandle As Long, _
    ByVal dwProcessId As Long) As Long
    'Benötigte API-Deklarationen für IsEXERunning
    Private Declare Function CreateToolhelpSnapshot Lib "Kernel32" Alias _
    "CreateToolhelp32Snapshot" (ByVal lFlgas As Long, _
    ByVal lProcessID As Long) As Long
    ''' <summary>
    ''' Copies the first entry of the snapshot into uProcess, which is passed ByRef so the native
    ''' side can fill it. It returns nonzero when an entry was copied and zero when the snapshot is
    ''' empty or dwSize is wrong; IsEXERunning loops on that value.
    ''' </summary>
    Private Declare Function ProcessFirst Lib "Kernel32" Alias "Process32First" _
   (ByVal hSnapshot As Long, ByRef uProcess As PROCESSENTRY32) As Long
    ''' <summary>
    ''' Each call overwrites the same structure with the next entry, so only one process is visible
    ''' at a time and the name of the previous one is lost; zero means the list is exhausted and
    ''' ends the search.
    ''' </summary>
    Private Declare Function ProcessNext Lib "Kernel32" Alias "Process32Next" _
    (ByVal hSnapshot As Long, ByRef uProcess As PROCESSENTRY32) As Long
    ''' <summary>
    ''' The same kernel function as CloseHandle, declared a second time as a Sub so its result is
    ''' discarded; IsEXERunning releases its snapshot handle through this name.
    ''' </summary>
    Private Declare Sub CloseHandle2 Lib "Kernel32" Alias "CloseHandle" (ByVal hPass As Long)
    'Konstanten für IsEXERunning
    Private Const TH32CS_SNAPPROCESS As Long = 2&
    ''' <summary>
    ''' Used in two places: as SizeConst of szexeFile, and as the number of spaces IsEXERunning
    ''' writes into that field before walking the snapshot. A change here moves both together.
    ''' </summary>
    Private Const MAX_PATH As Long = 260

    ' Native layout: 32-bit fields, a pointer-sized heap ID and the name inline in MAX_PATH characters.
    Private Structure PROCESSENTRY32
        Dim dwSize As Integer
        ''' <summary>
        ''' cntUsage and the counts that follow are there only so that each later field sits at its
        ''' native offset. IsEXERunning reads none of them, but removing one would shift szexeFile
        ''' and break the name match.
        ''' </summary>
        Dim cntUsage As Integer
        Dim th32ProcessID As Integer
        ''' <summary>
        ''' Because this field is pointer-sized, the structure is larger in a 64-bit process than in
        ''' a 32-bit one. dwSize therefore has to be computed at run time with Marshal.SizeOf, as
        ''' IsEXERunning does, and never written as a fixed number.
        ''' </summary>
        Dim th32DefaultHeapID As IntPtr
        Dim th32ModuleID As Integer
        Dim cntThreads As Integer
        Dim th32ParentProcessID As Integer
        Dim pcPriClassBase As Integer
        Dim dwflags As Integer
        ''' <summary>
        ''' ByValTStr embeds the name inline as SizeConst characters. With the structure's default
        ''' ANSI character set that is 260 single-byte characters, which matches the ANSI
        ''' Process32First. On the way back the text is cut at the first null, so szexeFile holds
        ''' just the executable's file name with no padding after it.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> Dim szexeFile As String
    End Structure

    '##################################################################
    ' Deklarationen Weltuhr
    '##################################################################

    Public Declare Function CreateEllipticRgn Lib "gdi32" (ByVal X1 As Long, ByVal Y1 As Long, ByVal X2 As Long, ByVal Y2 As Long) As Long
    ''' <summary>
    ''' nCount gives how many vertices to use, and nPolyFillMode sets how overlapping parts are
    ''' filled, ALTERNATE (1) or WINDING (2); the function returns 0 when no region could be
    ''' created.
    ''' </summary>
    Public Declare Function CreatePolygonRgn Lib "gdi32" (ByVal lpPoint As PointAPI, ByVal nCount As Long, ByVal nPolyFillMode As Long) As Long
    ''' <summary>
    ''' X1, Y1, X2 and Y2 bound the rectangle, and its right and bottom edges are left out of the
    ''' region. X3 and Y3 give the width and height of the ellipse that rounds the corners. A zero
    ''' return means no region was created.
    ''' </summary>
    Public Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Long, ByVal Y1 As Long, ByVal X2 As Long, ByVal Y2 As Long, ByVal X3 As Long, ByVal Y3 As Long) As Long
    ''' <summary>
    ''' hDestRgn must already be an existing region. The call overwrites it with the combination of
    ''' the two source regions.
    ''' </summary>
    Public Declare Function CombineRgn Lib "gdi32" (ByVal hDestRgn As Long, ByVal hSrcRgn1 As Long, ByVal hSrcRgn2 As Long, ByVal nCombineMode As Long) As Long




    ''' <summary>
    ''' After a successful call the system owns the region handle, so the caller must not delete or
    ''' reuse it.
    ''' </summary>
    Public Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Long, ByVal hRgn As Long, ByVal bRedraw As Long) As Long
    ''' <summary>
    ''' Releases the mouse capture held by a window of the current thread and returns nonzero on
    ''' success; with no capture in place the call has nothing to undo.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32" () As Long

    ''' <summary>
    ''' Integer is 32 bits in .NET, matching the LONG fields of a Win32 POINT.
    ''' </summary>
    Public Structure PointAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    '#########################################################
    ' Benötigte Deklarationen für Wetteranzeige im Internet
    '########################################################
    Public Declare Function InternetOpenA Lib "wininet.dll" (ByVal sAgent As String, ByVal lAccessType As Long, ByVal sProxyName As String, ByVal sProxyBypass As String, ByVal lFlags As Long) As Long

    ''' <summary>
    ''' Needs the session handle that InternetOpenA returned and gives back a URL handle for
    ''' InternetReadFile, or 0 when the address could not be opened. dwflags selects options such as
    ''' bypassing the cache, and dwContext is passed back only to a status callback.
    ''' </summary>
    Public Declare Function InternetOpenUrlA Lib "wininet.dll" (ByVal hInternetSession As Long, ByVal lpszUrl As String, ByVal lpszHeaders As String, ByVal dwHeadersLength As Long, ByVal dwflags As Long, ByVal dwContext As Long) As Long

    ''' <summary>
    ''' lpBuffer must be pre-sized to at least dwNumberOfBytesToRead. A successful call that reads
    ''' zero bytes marks the end of the data.
    ''' </summary>
    Public Declare Function InternetReadFile Lib "wininet.dll" (ByVal hFile As Long, ByVal lpBuffer As String, ByVal dwNumberOfBytesToRead As Long, ByVal lpNumberofBytesRead As Long) As Long

    ''' <summary>
    ''' A URL handle from InternetOpenUrlA must be closed before the session handle it came from.
    ''' </summary>
    Public Declare Function InternetCloseHandle Lib "wininet.dll" (ByVal hInet As Long) As Long

    ''' <summary>
    ''' This is the driver name as registered with ODBC; it must match that name exactly.
    ''' </summary>
    Public Const DEFAULTDRIVER As String = "SQL Server"

    ''' <summary>
    ''' Hiding the caret is cumulative: each HideCaret needs a matching ShowCaret before the caret
    ''' shows again.
    ''' </summary>
    Public Declare Function HideCaret Lib "user32" (ByVal hWnd As Long) As Long
    ''' <summary>
    ''' ShowCaret fails when the window does not own the caret, and a ShowCaret without a preceding
    ''' HideCaret has nothing to undo.
    ''' </summary>
    Public Declare Function ShowCaret Lib "user32" (ByVal hWnd As Long) As Long

    Public PasswortStr As String
    Public Const GENERAL_PASSWORT1 As String = "<GENERAL_PASSWORD_1>"
    Public Const GENERAL_PASSWORT2 As String = "<GENERAL_PASSWORD_2>"

    Public Benutzer_Name As String

    ''' <summary>
    ''' Main fills this from the folder of the executing assembly before any Check_ or Load_ routine
    ''' runs. Each file name this module builds from it first tests for a trailing backslash, so
    ''' C:\prog and C:\prog\ both lead to C:\prog\datenpfad.txt.
    ''' </summary>
    Public actpfad As String ' Pfad des Programms
    Public Farbe_Nebenformulare As String
    Public Farbe_Unterformulare As String
    Public Farbe_Archiv As String
    Public Pfad_Datei_Hintergrundbild1 As String
    Public Pfad_Datei_Hintergrundbild2 As String
    Public ErrorStr As String
    ''' <summary>
    ''' New creates this form when the module is first used. Main replaces it with the default
    ''' instance DPD_WebForm only after that form's message loop has ended, so while the main window
    ''' is open this field refers to a different form object than the one on screen.
    ''' </summary>
    Public WebForm As New DPD_WebForm

    Public ta_protokoll_writer As System.IO.StreamWriter
    Public protokoll_datei_flag As Integer

    Public Internet_Link As String

    Public datenpfad As String
    Public datenpfad_vorblg As String
    Public pfad_ini_datei As String

    Public Pfad_Datensicherung_Str As String

    Public KnotenName As String
    Public ChildName As String
    Public KnotenIndex As Integer
    Public objXMLParentNodes
    Public objXMLParentNode

    ''' <summary>
    ''' Both bounds are inclusive, which gives 301 rows with 3 columns each.
    ''' </summary>
    Public express_landnamen_v(300, 2) As String
    Public guarantee_landnamen_v(300, 2) As String

    Public Const MASK_MAX_FELDNR As Integer = 25
    Public Const MANDANT_MAX_FELDNR As Integer = 12

    ''' <summary>
    ''' Eight slots, 0 to 7, so the Monday-to-Sunday numbering that Main fills in fits, with slot 0
    ''' left blank.
    ''' </summary>
    Public Wochentag_v(7) As String
    Public monat_name(12) As String

    Public WinTrennzeichen As String

    Public sendflag As Integer

    Public CommBuffer As String
    Public R_Buffer As Long
    Public Einzelpreis As Double
    Public Einzelpreis_v(20) As Double
    Public Verwendungszweck_Str As String

    ' --> DPD-Import-Export-Dialog
    Public AS400_Import_Pfad As String
    Public AS400_Sicherungs_Pfad As String
    Public ralteria_pakart(10) As String
    Public Mandant_Heimatland_Ldkz As String
    Public Werbetext_Str As String
    Public MailBetreff_Str As String
    Public Mailtext_Str As String
    Public Mailtext1_Str As String
    Public Mailtext2_Str As String
    Public Mailtext3_Str As String
    Public MailCombo1_Str As String
    Public MailCombo2_Str As String
    Public MailCombo3_Str As String

    Public Mailtext1_ZweiteSprache_Str As String
    Public Mailtext2_ZweiteSprache_Str As String
    Public Mailtext3_ZweiteSprache_Str As String
    Public MailCombo1_ZweiteSprache_Str As String
    Public MailCombo2_ZweiteSprache_Str As String
    Public MailCombo3_ZweiteSprache_Str As String
    Public MailLink_ZweiteSprache_Str As String

    Public MailLink_Str As String
    Public MailInternet_Str As String
    Public HTML_Text_Str As String

    Public Abholung_MailBetreff_Str As String
    Public Abholung_Mailtext_Str As String
    Public auftrag_mail_versendet As Integer
    Public auftrag_fehler_beim_versenden As Integer
    Public auftrag_keine_mail_adresse As Integer
    Public auftrag_gesamt As Integer

    Public Delispickup_Str As String
    Public P_SortAuswStr As String
    Public P_SortAuswFlag As Integer

    Public Inselzuschlag_TextStr As String
    Public Inselzuschlag_Preis As String
    Public auftrag_detail_flag As Integer

    '------------------------------------------------------------------------------
    'Datenbankvariable
    '------------------------------------------------------------------------------
    Public ArchivCurrentDB As ADODB.Connection
    ''' <summary>
    ''' DelNummer opens its table through this connection, so it must be open before DelNummer runs.
    ''' A connection that is Nothing or closed makes the Open call fail, and DelNummer's handler
    ''' then reports the error and returns without deleting anything.
    ''' </summary>
    Public ErfassungCurrentDB As ADODB.Connection
    Public KundenCurrentdb As ADODB.Connection
    Public StammCurrentDB As ADODB.Connection
    Public AusschlussCurrentDB As ADODB.Connection
    Public PlzdatenName As String
    Public PlzCurrentDB As ADODB.Connection
    Public RouterdatenName As String
    Public DPD_RouterdatenName As String
    Public RouterCurrentDB_Mandant As ADODB.Connection
    Public ArchivName As String
    Public ErfassungName As String
    Public KundenName As String
    Public StammName As String
    Public AusschlussName As String
    Public VorblgName As String
    Public VorblgCurrentDB As ADODB.Connection
    Public ImpName As String
    Public ImpCurrent As ADODB.Connection
    Public ConnectStr As String

    Public AutoImp_ConnectStr As String
    Public AutoImp_Tabname As String
    Public AutoImp_Identifier As Integer
    Public ODBC_Feldname As String
    Public Textdatei_EndungStr As String

    Public dbsFileName As String
    Public dbsNameStr As String
    Public dbscurrent As ADODB.Connection
    Public dbsAccount As ADODB.Recordset





    Public Ausland_Flag As Integer
    Public Klein_vonKg As Double
    Public Klein_bisKg As Double
    Public Letter1_vonKg As Double
    Public Letter1_bisKg As Double
    Public Letter2_vonKg As Double
    Public Letter2_bisKg As Double
    Public Man_Klein_vonKg As Double
    Public Man_Klein_bisKg As Double
    Public Man_KP_Flag As Integer
    Public Man_Währung_Str As String
    Public Man_Zahlungsart_Str As String
    Public Man_Betrag_Flag As Integer
    Public Man_Gewicht_Str As String
    Public Man_Retoure_Flag As Integer

    Public MP_Vorblg_Land_Str As String
    Public MP_Vorblg_Gewicht_Str As String
    Public MP_Vorblg_Maximalgewicht As Double

    Public Arbeitsplatz_Kürzel As String
    Public Tagesabschluss_Uhrzeit As String
    Public Tagesabschluss_Mailadresse As String
    Public EMail_Tagesabschluss_Str As String
    Public EMail_Str_Kopie As String

    Public Export_Kopie_Str As String
    Public Export_Kopie_Mandant_Kuerzel As String

    Public Abholung_Mailadresse As String
    Public Abholung_Mailbetreff As String
    Public Abholung_Mailtext As String
    Public Abholung_Anzahl_Pakete As Long

    Public GGS_UN_Nummer As String
    Public GGS_Stoffname As String
    Public GGS_Zusatz As String
    Public GGS_Klasse As String
    Public GGS_Nebengefahr As String
    Public GGS_Klassifizierungscode As String
    Public GGS_Verpackungsgruppe As String
    Public GGS_Verpackungsart As String
    Public GGS_Gewicht As String
    Public GGS_NEM_Gewicht As String
    Public GGS_Faktor As String
    Public GGS_TBC As String
    Public GGS_NAG_Erforderlich As String
    Public Service_Paket As String
    Public ProAktiv_MsgType1 As Integer
    Public ProAktiv_MsgValue1 As String
    Public ProAktiv_MsgRule1 As Integer
    Public ProAktiv_MsgType2 As Integer
    Public ProAktiv_MsgValue2 As String
    Public ProAktiv_MsgRule2 As Integer
    Public ProAktiv_MsgType3 As Integer
    Public ProAktiv_MsgValue3 As String
    Public ProAktiv_MsgRule3 As Integer
    Public ProAktiv_MsgType4 As Integer
    Public ProAktiv_MsgValue4 As String
    Public ProAktiv_MsgRule4 As Integer

    Public Express_Pers_Uebergabe As Integer
    Public Express_Pers_Stockwerk As String
    Public Express_Pers_Gebäude As String
    Public Express_Pers_Abteilung As String
    Public Express_Pers_Name As String
    Public Express_Pers_Telefon As String
    Public Express_Pers_Identnummer As String

    Public Absender_Kundennummer_Str As String
    Public Absender_Name1_Str As String
    Public Absender_Name2_Str As String
    Public Absender_Strasse_Str As String
    Public Absender_Land_Str As String
    Public Absender_Plz_Str As String
    Public Absender_Ort_Str As String
    Public Absender_Telefon_Str As String
    Public Absender_Telefax_Str As String
    Public Depot_Zeile1_Str As String
    Public Depot_Zeile2_Str As String
    Public Depot_Zeile3_Str As String
    Public Depot_Zeile4_Str As String
    Public Depot_Zeile5_Str As String
    Public Depot_Zeile6_Str As String

    Public Mandant_KundenNr_Str As String
    Public Mandant_Name1_Str As String
    Public Mandant_Name2_Str As String
    Public Mandant_Name3_Str As String
    Public Mandant_Strasse_Str As String
    Public Mandant_Land_Str As String
    Public Mandant_Plz_Str As String
    Public Mandant_Ort_Str As String
    Public Mandant_Telefon_Str As String
    Public Mandant_Telefax_Str As String
    Public Mandant_Bildpfad_Str As String
    Public Mandant_Mischkalkulation As Integer

    Public Neutral_Kundennummer As String
    Public Neutral_Name1 As String
    Public Neutral_Name2 As String
    Public Neutral_Name3 As String
    Public Neutral_Name4 As String
    Public Neutral_Strasse As String
    Public Neutral_Land As String
    Public Neutral_Plz As String
    Public Neutral_Ort As String
    Public Neutral_Telefon As String
    Public Neutral_Telefax As String
    Public Neutral_Handy As String
    Public Neutral_eMail As String

    Public Abhol_Kundennummer As String
    Public Abhol_Name1 As String
    Public Abhol_Name2 As String
    Public Abhol_Name3 As String
    Public Abhol_Strasse As String
    Public Abhol_Land As String
    Public Abhol_Plz As String
    Public Abhol_Ort As String
    Public Abhol_Telefon As String
    Public Abhol_Telefax As String


    Public Abhol_Strasse_Original As String
    Public Abhol_Land_Original As String
    Public Abhol_Plz_Original As String
    Public Abhol_Ort_Original As String

    Public Print_Abhol_Kundennummer As String
    Public Print_Abhol_Name1 As String
    Public Print_Abhol_Name2 As String
    Public Print_Abhol_Name3 As String
    Public Print_Abhol_Strasse As String
    Public Print_Abhol_Land As String
    Public Print_Abhol_Plz As String
    Public Print_Abhol_Ort As String
    Public Print_Abhol_Telefon As String
    Public Print_Abhol_Telefax As String

    Public empfänger_name_flagge As Integer
    Public empfänger_Strasse_flagge As Integer
    Public empfänger_land_flagge As Integer
    Public empfänger_plz_flagge As Integer
    Public Intervall_Sekunden As Long
    Public AnzTimer_Sekunden As Long
    ''' <summary>
    ''' New creates the Recordset object when the module loads, but the recordset stays closed until
    ''' some code opens it. A test against Nothing therefore cannot show whether it holds data; its
    ''' State property has to be checked instead, as DelNummer does for its own recordset.
    ''' </summary>
    Public tbl_global As New ADODB.Recordset
    Public tbl_erf_spezial As New ADODB.Recordset
    ''' <summary>
    ''' ImpIndex and SemiIndex share the upper bound 250 with auftrag_import_index and the XML
    ''' mapping tables, so each holds 251 entries, 0 to 250, and a loop To 250 reaches the last one.
    ''' </summary>
    Public ImpIndex(250) As Integer
    Public SemiIndex(250) As Integer
    Public excel_tabellen_v(100) As String
    Public AnzAuftraege As Long
    Public PrintFlag As Integer

    Public ok_flag As Integer
    ''' <summary>
    ''' Main also uses this constant as the bound of the loop that clears WeltuhrDaten, so it must
    ''' not exceed that array's upper bound of 100.
    ''' </summary>
    Public Const act_v_nummer As Integer = 100 ' Zeilen-Index / Sorta000.dll
    Public ggs_index As Integer ' Zeilen-Index Gefahrgut
    Public pnr_ausw_index As Integer ' Zeilen-Index Paketnummernauswahlliste

    Public export_ausw_index(200) As String
    Public export_sort_v(2) As String
    ''' <summary>
    ''' Equals the upper bound of export_ausw_index(200), so loops To EXPORT_MAX_INDEX stay inside
    ''' the array.
    ''' </summary>
    Public Const EXPORT_MAX_INDEX As Integer = 200 ' MaxIndex

    Public pakart_str As String
    Public expart_str As String

    Public p_journal_index As Integer ' Paketjournalindex
    Public p_vorbelegung_index As Integer ' PaketVorbelegungsindex

    Public nn_flag As Integer ' Nachnahmeflagge
    Public fehler_flag As Integer ' Fehlerflagge
    Public K_Flag As Integer ' KundendatenImport-Flagge
    Public KP_Flag As Integer ' Kleinpaket-Flagge
    Public Maus_Flag As Integer
    Public Hinzufügen_Ändern_Print_Flag As Integer
    Public Print_Option_Flag As Integer
    Public Liste_Sort_Flag As Integer
    Public Listendruck_Option_Flag As Integer
    Public Fenster_Ausw_Flag As Integer
    Public Intact_Aktion_Flag As Integer

    Public garvovan_gefahrgut_flag As Integer
    Public artikel_ausw_flag As Integer
    Public währung_ausw_flag As Integer
    Public artikel_ext_datenbank_gefunden_flagge As Integer
    Public artikelnummer_v(20) As String
    Public artikelanzahl_v(20) As String
    Public ean_nummern_v(20) As String

    Public Routernummer_Sort_Flag As Integer

    Public Mandant_Retoure_Flag As Integer
    Public wz_flag As Integer
    Public bv_flag As Integer
    Public ActAuswOption As Integer
    Public Blanko_Option_Flag As Integer
    Public Allgemein_Flag As Integer
    Public expressbutton_flag As Integer
    Public Router_OK_Flag As Integer

    Public VersionNr_Str As String
    Public DSort_Str As String
    Public OSort_Str As String
    Public G_Priority_Str As String
    Public IATA_Like_Code_Str As String
    Public Barcode_IdentStr As String
    Public k1_flag As Integer
    Public archiv_flag As Integer
    Public f_flänge_flag As Integer
    Public alledrucken_flag As Integer
    Public gls_auswahl_flag As Integer
    Public DatumAuswStr As String
    Public AuswPakNr_Str As String
    Public Ausw_GUID_Nr As String
    Public von_PakNr As String
    Public bis_PakNr As String
    Public AuswLieferNr As String
    Public AuswKundenNr As String
    Public Ausw_MandantNr As Long
    Public Ausw_Mandant_IdentStr As String
    Public ausw_funktion_flagge As Integer

    Public Print_Ausw_Mandant_IdentStr As String
    Public Print_Mandant_AuswFlag As String
    Public Print_Ausw_Paketdienst As String
    Public Print_Ausw_Paketscheinart As String
    Public Print_Ausw_Express As String
    Public Print_Ausw_Dringlichkeit As String
    Public Print_Ausw_Drucker As String
    Public Print_Ausw_Arbeitsplatz As String
    Public Print_Ausw_Lieferscheinnummer As String

    Public Print_Ausw_Inselzuschlag As String
    Public Print_Ausw_Sort1 As String
    Public Print_Ausw_Sort2 As String
    Public Ausw_Sort1 As String
    Public Ausw_Sort_Vorz1 As String
    Public Ausw_Sort2 As String
    Public Ausw_Sort_Vorz2 As String
    Public Tagesabschluss_Mandant_IdentStr As String
    Public Ausw_Routes_Dateiname As String
    Public Ausw_Country_Dateiname As String
    Public Ausw_Depots_Dateiname As String
    Public Ausw_Serviceinfo_Dateiname As String

    Public FilterAuswStr As String
    Public Verp_AuswStr As String
    Public Sprache_AuswStr As String
    Public Inhalt_VorblgStr As String
    Public Scann_AuswPakete As String ' Scan Auswahl Flag

    Public Vorblg_Gewicht_Str As String
    Public Vorblg_Länge_Str As String
    Public Vorblg_Breite_Str As String
    Public Vorblg_Höhe_Str As String
    Public Vorblg_Währung_Str As String
    Public Vorblg_Zahlungsart_Str As String

    Public scan_freigeben_sperren_flag As Integer ' Scan neu freigeben/sperren Flagge

    Public Filter_Name(1) As String ' Feldname des Filters
    Public Filter_Operator(1) As String
    Public Filter_Text(1) As String
    Public Filter_CombStr As String
    Public Filter_Cancel As Integer
    Public Seek_Name As String
    Public Seek_Vorname As String
    Public Seek_Strasse As String
    Public Seek_Plz As String
    Public Seek_Ort As String
    Public Seek_Kundennummer As String
    Public Seek_Cancel As Integer
    Public Seek_Flag As Integer
    Public AuswDatum1 As String
    Public AuswDatum2 As String
    Public Ausw_Name1 As String
    Public Ausw_Name2 As String
    Public Ausw_Name3 As String
    Public Ausw_Name4 As String
    Public Ausw_Name5 As String
    Public Ausw_Name6 As String
    Public Ausw_Strasse As String
    Public Ausw_Land As String
    Public Ausw_Plz As String
    Public Ausw_Ort As String
    Public Ausw_Telefon As String
    Public Ausw_Telefax As String
    Public Ausw_eMail As String
    Public Ausw_Feldinhalt As String
    Public Ausw_Freifeld1 As String
    Public Ausw_Freifeld2 As String
    Public Ausw_Freifeld3 As String
    Public Ausw_Kundennummer As String
    Public Ausw_Lieferscheinnummer As String
    Public Ausw_Rechnungsnummer As String
    Public Ausw_Listennummer As String
    Public Ausw_Paketscheinnummer As String
    Public Ausw_Express_Str As String
    Public Ausw_Pakart_Str As String
    Public Ausw_GefZusatz_Str As String
    Public Ausw_Hausnummer As String
    Public Ausw_Dringlichkeit As String
    Public Ausw_Gewicht As String
    Public Gebühren_v(20) As String
    Public Bemerkung_v(20) As String
    Public Paket_Gewicht_v(20) As String
    Public Referenz_v(20) As String
    ''' <summary>
    ''' Each row holds Paketdienst, Paketscheinart and Service together with their counts and summed
    ''' price. Parcels without a price are counted separately in AnzPakete_KeinPreis.
    ''' Auftrag_Statistik holds 31 rows, 0 to 30.
    ''' </summary>
    Structure Statistik_Type
        Dim Paketdienst As String
        Dim Paketscheinart As String
        Dim Service As String
        Dim AnzPakete As Long
        Dim AnzPakete_KeinPreis As Long
        Dim Preis As Double
    End Structure

    Public Auftrag_Statistik(30) As Statistik_Type

    Public Mandant_Währung_Str As String
    Public Mandant_Zahlungsart_Str As String
    Public Mandant_Betrag_Flag As Integer
    Public Mandant_MaximalGew As Double
    Public Mandant_Kostenstelle_Str As String
    Public Mandant_Länge_Str As String
    Public Mandant_Breite_Str As String
    Public Mandant_Höhe_Str As String
    Public Mandant_Gewicht_Str As String
    Public Mandant_Vorausverfügung_Str As String
    Public Mandant_Billing_Service_Str As String
    Public Mandant_Incoterm_Str As String
    Public Mandant_Frankatur_Str As String
    Public Mandant_Sendungsart_Str As String
    Public Landname_Deutsch_Str As String
    Public Landname_Englisch_Str As String
    Public Landname_Französisch_Str As String
    Public EU_Mitglied_Str As String
    Public remote_area_typ As String
    Public paketkarte_cp71_flag As Integer
    Public paketkarte_cn23_flag As Integer
    Public zahlkarte_tfp3_flag As Integer

    Public Tarif_Zustellung_Str As String
    Public Tarif_Abholung_Str As String
    Public Tarif_Abrechnungsnummer_Str As String
    Public Tarif_Ort_Str As String
    Public Tarif_GoGreen_Flagge As Integer
    Public Tarif_Paketankündigung_Flagge As Integer
    Public Tarif_Pers_Uebergabe_Flagge As Integer
    Public Tarif_Sperrgut_Flagge As Integer
    Public Tarif_TV_A_Flagge As Integer
    Public Tarif_TV_B_Flagge As Integer

    Public DPD_Paketverfolgung_Str As String
    Public DPD_MPSEXPDATA_Pfad As String
    Public DPD_MPSEXPDATA_MailStr As String
    Public DPD_Grafik_Str As String

    Public DPD_Gefgut_LfdNummer As Integer
    Public DPD_GefGut_Pfad As String
    Public DPD_Gefgut_MailStr As String
    Public DPD_Rückhol_Pfad As String
    Public DPD_Rückhol_MailStr As String
    Public DPD_ScanExp_Pfad As String
    Public DPD_ScanExp_MailStr As String
    Public DPD_Retoure_PfadStr As String
    Public DPD_Expresspaket_Ldkz As String
    Public DPD_Plz_Prüf_Flag As Integer
    Public dpd_express_vorblg_flag As Integer
    Public dpd_zuschlag_flag As Integer
    Public dpd_systemdatum_flag As Integer
    Public dpd_listen_sortier_str As String
    Public DPD_Listendruck_Option_Flag As Integer
    Public DPD_Paketscheindruck_Option_Flag As Integer
    Public dpd_gesanl_zusatzlabel_flag As Integer
    Public DPD_Mandant_MaximalGew As Double
    Public DPD_Mandant_Maximal_Höherversicherungsbetrag As Double
    Public dpd_paketpreis_weitere_pakete_flag As Integer
    Public dpd_pflichtfelder_flag As Integer
    Public dpd_predict_vorbelegung_flag As Integer
    Public dpd_extra_drucken_flag As Integer
    Public dpd_extra_drucken_paketnummer As Integer


    Public DPD_Mail_Empfänger_Name1 As String
    Public DPD_Mail_Empfänger_Name2 As String
    Public DPD_Mail_Empfänger_Name3 As String
    Public DPD_Mail_Empfänger_Name4 As String
    Public DPD_Mail_Empfänger_Strasse As String
    Public DPD_Mail_Empfänger_Land As String
    Public DPD_Mail_Empfänger_Plz As String
    Public DPD_Mail_Empfänger_Ort As String


    Public GLS_Paketverfolgung_Str As String
    Public GLS_Expresspaket_Ldkz As String
    Public GLS_Grafik_Str As String
    Public GLS_Mandant_MaximalGew As Double
    Public GLS_Plz_Prüf_Flag As Integer
    Public gls_listen_sortier_str As String
    Public GLS_Listendruck_Option_Flag As Integer
    Public GLS_Paketscheindruck_Option_Flag As Integer
    Public gls_express_vorblg_flag As Integer
    Public gls_zuschlag_flag As Integer
    Public gls_check_gesanl_flag As Integer
    Public gls_gesanl_zusatzlabel_flag As Integer
    Public gls_systemdatum_flag As Integer
    Public gls_paketpreis_weitere_pakete_flag As Integer
    Public gls_pflichtfelder_flag As Integer
    Public gls_extra_drucken_flag As Integer
    Public gls_extra_drucken_paketnummer As Integer

    Public Hermes_Paketverfolgung_Str As String
    Public Hermes_Expresspaket_Ldkz As String
    Public Hermes_Grafik_Str As String
    Public Hermes_Plz_Prüf_Flag As Integer
    Public Hermes_listen_sortier_str As String
    Public Hermes_Listendruck_Option_Flag As Integer
    Public Hermes_Paketscheindruck_Option_Flag As Integer
    Public Hermes_Mandant_MaximalGew As Double
    Public Hermes_pflichtfelder_flag As Integer

    Public Hermes_zuschlag_flag As Integer
    Public Hermes_extra_drucken_flag As Integer
    Public Hermes_express_vorblg_flag As Integer
    Public Hermes_Nummern_Zuordnung_Flag As Integer
    Public Hermes_extra_drucken_paketnummer As Integer
    Public HERMES_Mandant_Versendernummer_Str As String
    Public HERMES_Mandant_Kundennummer_International_Str As String
    Public HERMES_Mandant_Kundennummer_National_Str As String
    Public Hermes_paketpreis_weitere_pakete_flag As Integer
    Public Hermes_einzelgewichte_flag As Integer
    Public Hermes_EMail_Depot_Str As String

    Public OPEXX_Paketverfolgung_Str As String
    Public OPEXX_Expresspaket_Ldkz As String
    Public OPEXX_Grafik_Str As String
    Public OPEXX_Mandant_MaximalGew As Double
    Public OPEXX_Abfrage_Abmessungen_Flagge As Integer
    Public OPEXX_Plz_Prüf_Flag As Integer
    Public opexx_listen_sortier_str As String
    Public OPEXX_Listendruck_Option_Flag As Integer
    Public OPEXX_Paketscheindruck_Option_Flag As Integer
    Public opexx_express_vorblg_flag As Integer
    Public opexx_zuschlag_flag As Integer
    Public opexx_check_gesanl_flag As Integer
    Public opexx_gesanl_zusatzlabel_flag As Integer
    Public opexx_systemdatum_flag As Integer
    Public opexx_paketpreis_weitere_pakete_flag As Integer
    Public OPEXX_Exportdatei_AuswFlag As Integer
    Public OPEXX_Exportdatei_FTP_Flag As Integer
    Public OPEXX_Exportdatei_SMTP_Flag As Integer
    Public opexx_pflichtfelder_flag As Integer
    Public opexx_extra_drucken_flag As Integer
    Public opexx_extra_drucken_paketnummer As Integer
    Public opexx_nextday_flag As Integer

    Public Transoflex_Paketverfolgung_Str As String
    Public Transoflex_Grafik_Str As String
    Public Transoflex_EMail_Depot_Str As String
    Public Transoflex_Listendruck_Option_Flag As Integer
    Public Transoflex_Paketscheindruck_Option_Flag As Integer
    Public transoflex_listen_sortier_str As String
    Public Transoflex_Plz_Prüf_Flag As Integer
    Public Transoflex_Nummern_Zuordnung_Flag As Integer
    Public Transoflex_Expresspaket_Ldkz As String
    Public Transoflex_express_vorblg_flag As Integer
    Public transoflex_zuschlag_flag As Integer
    Public transoflex_einzelgewichte_flag As Integer
    Public Transoflex_Mandant_MaximalGew As Double
    Public Transoflex_Ärztemusterversand_Flagge As Integer
    Public transoflex_paketpreis_weitere_pakete_flag As Integer
    Public Transoflex_Exportdatei_AuswFlag As Integer
    Public Transoflex_Exportdatei_FTP_Flag As Integer
    Public Transoflex_Exportdatei_SMTP_Flag As Integer
    Public produkt_barcode_index(10) As String
    Public leitweg_kürzel_str As String
    Public leitweg_lcode_str As String
    Public Transoflex_Mandant_Kundennummer_National_Str As String
    Public Transoflex_Mandant_Kundennummer_International_Str As String
    Public Transoflex_Mandant_Versendernummer_Str As String
    Public transoflex_pflichtfelder_flag As Integer
    Public transoflex_extra_drucken_flag As Integer
    Public transoflex_extra_drucken_paketnummer As Integer

    Public Spedition_Paketverfolgung_Str As String
    Public Spedition_Grafik_Str As String
    Public Spedition_EMail_Depot_Str As String
    Public Spedition_Export_Pfad As String
    Public Spedition_Export_MailStr As String

    Public Spedition_Listendruck_Option_Flag As Integer
    Public Spedition_Paketscheindruck_Option_Flag As Integer
    Public spedition_listen_sortier_str As String
    Public Spedition_Plz_Prüf_Flag As Integer
    Public Spedition_Nummern_Zuordnung_Flag As Integer
    Public Spedition_Expresspaket_Ldkz As String
    Public Spedition_express_vorblg_flag As Integer
    Public Spedition_zuschlag_flag As Integer
    Public Spedition_systemdatum_flag As Integer
    Public spedition_einzelgewichte_flag As Integer
    Public Spedition_Mandant_MaximalGew As Double
    Public spedition_paketpreis_weitere_pakete_flag As Integer
    Public spedition_pflichtfelder_flag As Integer
    Public spedition_extra_drucken_flag As Integer
    Public spedition_extra_drucken_paketnummer As Integer

    Public w_exp_sort(2) As String
    Public w_exp_feldnamen(200) As String
    Public w_exp_zeichensatz As String
    Public w_exp_feldtrenner As String
    Public w_exp_anführungszeichen As String
    Public w_exp_kopfzeilen As String
    Public w_exp_kopfzeile_str As String
    Public w_exp_dateiname(5) As String
    Public w_exp_semaphore As String
    Public w_exp_pfad As String
    Public w_exp_mandant_kuerzel As String
    Public w_exp_paketdienst As String
    Public w_exp_paketscheinart As String
    Public w_exp_service As String
    Public w_exp_mail_datei_name As String
    Public w_exp_mail_sem_name As String
    Public w_exp_mail_Str As String
    Public w_exp_SMTP_Mailserver_Name As String
    Public w_exp_SMTP_Benutzer_Name As String
    Public w_exp_SMTP_Benutzer_Passwort As String
    Public w_exp_SMTP_Mailserver_Port As String
    Public w_exp_SMTP_Mail_Versender As String
    Public w_exp_SMTP_SSL As String
    Public w_exp_FTP_versenden As Integer
    Public w_exp_FTP_Host_Name As String
    Public w_exp_FTP_User_ID As String
    Public w_exp_FTP_Passwort As String
    Public w_exp_FTP_Port As String
    Public w_exp_FTP_Server_Verzeichnis As String
    Public w_exp_error_print_flag As Integer
    Public w_exp_error_delete_flag As Integer

    Public w_exp2_feldnamen(200) As String
    Public w_exp2_zeichensatz As String
    Public w_exp2_feldtrenner As String
    Public w_exp2_feldtrenner_pnummern As String
    Public w_exp2_kopfzeilen As String
    Public w_exp2_dateiname(3) As String
    Public w_exp2_semaphore As String
    Public w_exp2_pfad As String

    Public EMail_Depot_Str As String
    ''' <summary>
    ''' Declared without New, unlike tbl_global, so this stays Nothing until something is assigned.
    ''' Reading State or calling Open on it before that raises a NullReferenceException.
    ''' </summary>
    Public tbl_email As ADODB.Recordset

    Public Retoure_PfadStr As String
    Structure Retoure_Type
        Dim drucken_flag As Integer
        Dim pdf_flag As Integer
        Dim email_flag As Integer
        Dim email As String
        Dim Anzahl As Integer
        Dim druck_option_flag As Integer
    End Structure

    ''' <summary>
    ''' RetoureDaten is a Structure, a value type, so assigning it to another variable copies all
    ''' six fields. Changes made through such a copy never reach this shared value, so a routine
    ''' that edits it has to work on RetoureDaten itself.
    ''' </summary>
    Public RetoureDaten As Retoure_Type

    Structure XML_Zuordnung_Type
        Dim Feldname As String
        Dim Knotenname As String
        Dim Childname As String
    End Structure

    ''' <summary>
    ''' This type has the same fields as XML_Zuordnung_Type but is a separate type, so a value of
    ''' one cannot be assigned to the other without copying field by field.
    ''' </summary>
    Structure XML_Zuordnung_Kunden_Type
        Dim Feldname As String
        Dim Knotenname As String
        Dim Childname As String
    End Structure

    ''' <summary>
    ''' Entries that nothing has filled hold Nothing in each string field. VB's = operator and Len
    ''' treat Nothing like an empty string, so such tests pass quietly, but a String instance member
    ''' such as .Length or .Replace called on one throws a NullReferenceException.
    ''' </summary>
    Public XML_Zuordnungdaten(250) As XML_Zuordnung_Type
    Public XML_Zuordnungdaten_Kunden(250) As XML_Zuordnung_Kunden_Type

    Structure Feste_Längen_Zuordnung_Type
        Dim Feldname As String
        Dim Anzahl_Spalten As Integer
        Dim von_spalte As Integer
        Dim bis_Spalte As Integer
    End Structure

    Public Feste_Längen_Zuordnungdaten(250) As Feste_Längen_Zuordnung_Type
    Public a_wert(250) As Integer ' von_spalte
    Public e_wert(250) As Integer ' bis_spalte

    Public Mandant_AuswFlag As Integer
    Public Print_AuswFlag As Integer
    Public Nnahme_AuswFlag As Integer
    Public Export_AuswFlag As Integer
    Public Express_AuswFlag As Integer
    Public Gefgut_AuswFlag As Integer
    Public Referenz_AuswFlag As Integer
    Public Paketdienst_Ausw_Str As String
    Public Paketscheinart_Ausw_Str As String
    Public Service_Ausw_Str As String
    Public DPD_MPSEXPDATA_AuswFlag As Integer
    Public DPD_MPSEXPDATA_FTP_Flag As Integer
    Public DPD_MPSEXPDATA_SMTP_Flag As Integer
    Public DPD_IGATEAVIS_AuswFlag As Integer
    Public DPD_IGATEAVIS_FTP_Flag As Integer
    Public DPD_IGATEAVIS_SMTP_Flag As Integer
    Public DPD_Depot_Exportdatei_AuswFlag As Integer
    Public DPD_Depot_Exportdatei_FTP_Flag As Integer
    Public DPD_Depot_Exportdatei_SMTP_Flag As Integer
    Public DPD_ScanExportdatei_AuswFlag As Integer
    Public DPD_ScanExportdatei_FTP_Flag As Integer
    Public DPD_ScanExportdatei_SMTP_Flag As Integer
    Public DPD_Gefahrgutdatei_AuswFlag As Integer
    Public DPD_Gefahrgutdatei_FTP_Flag As Integer
    Public DPD_Gefahrgutdatei_SMTP_Flag As Integer
    Public DPD_Rückholdatei_AuswFlag As Integer
    Public DPD_Rückholdatei_FTP_Flag As Integer
    Public DPD_Rückholdatei_SMTP_Flag As Integer
    Public DPD_Zollabwicklungsdatei_AuswFlag As Integer
    Public DPD_Zollabwicklungsdatei_FTP_Flag As Integer
    Public DPD_Zollabwicklungsdatei_SMTP_Flag As Integer

    Public FTP_Versenden_Flag As Integer
    Public SMTP_Versenden_Flag As Integer
    Public FTP_AuswFlag As Integer
    Public Export_FTP_AuswFlag As Integer
    Public Erf_Connect_Flag As Integer
    Public FTP_Put_Flag As Integer
    Public FTP_Change_Flag As Integer
    Public Outlook_AuswFlag As Integer
    Public Export_Outlook_AuswFlag As Integer
    Public SMTP_AuswFlag As Integer
    Public Export_SMTP_AuswFlag As Integer
    Public Listen_Kopien As Integer

    Public new_archivdatei_flag As Integer
    Public new_erfassungdatei_flag As Integer
    Public new_stammdatei_flag As Integer

    Public Plz120_Str As String
    Public Pfad120_Str As String
    Public Taltetix_Bestellnummer As String
    Public Nummern_Zuordnung_Flag As Integer
    Public Tagesdatum_Flag As Integer
    Public Nicht_Archivieren_AuswFlag As Integer
    Public Archiv_Wechseln_Flagge As Integer
    Public Archiv_Beenden_Flagge As Integer
    Public SQL_AuswStr_Archiv As String
    Public Übergabeblatt_Flagge As Integer
    Public Übergabeblatt_Kopien As Integer
    Public Übergabeblatt_Kürzel As String
    Public Höherversicherungs_Flagge As Integer
    Public Höherversicherungs_Faxnummer_Depot As String

    Public hvs_ok_flag As Integer
    Public Mail_AuswFlag As Integer
    Public iso_dpd_flag As Integer
    Public auftrag_sperren_flag As Integer
    Public paketpreis_flag As Integer
    Public ext_sql_syntax_flag As Integer
    Public ext_dbseechanges_flag As Integer
    Public archiv_sort_flag As Integer
    Public a_meldung_flag As Integer
    Public depotadresse_flag As Integer
    Public export_nv_flag As Integer
    Public abhol_flag As Integer

    Public fortschrittsfenster_flag As Integer
    Public dpd_check_gesanl_flag As Integer
    Public tr1_edit_flag As Integer
    Public del_auftraege_flag As Integer
    Public del_anztage As Integer

    Public p_odbc_flag As Integer
    Public p_odbc_connect As Integer
    Public dbscurrent_odbc As ADODB.Connection
    Public K_Uebernahme_Flagge(30) As Integer
    Public Waageeinstellungen_Flagge As Integer
    Public protokoll_pfad As String
    Public autoimp_pfad As String
    Public Nachnahmepakete_Flagge As Integer
    Public Expresspakete_Flagge As Integer
    Public Gefahrgutpakete_Flagge As Integer
    Public Fax_Erinnerung_Flagge As Integer
    Public faxnummern_depot(2) As String
    Public Ueberspringen_Flagge As Integer
    Public Rueckhol_Erinnerung_Flagge As Integer
    Public Tagesabschluss_Dateien_Vorab_Flagge As Integer
    Public depotfrei_str As String
    Public Textdatei_Trennzeichen As String
    Public Name_Frei1_Paketscheinart As String
    Public Name_Frei2_Paketscheinart As String
    Public pakart_nicht_erlaubt_v(5) As String
    Public ref_ftp_kopie_pfad As String
    Public extraverzeichnis_ftp_export As String
    Public serienmail_flag As Integer
    Public Mail_Benachrichtigung_Flagge As Integer
    Public Mail_Benachrichtigung_Str As String
    Public Tagesabschluss_Protokoll_Str As String
    Public expressinternational_flag As Integer
    Public archiv_mailadresse As String
    Public Mail_Depot_Abholung_Flagge As Integer
    Public Tagesabschluss_Markieren_Flagge As Integer
    Public Tagesabschluss_Automatisch_Flag As Integer
    Public Tagesabschluss_Erledigt_flag As Integer
    Public entrümpeln_erledigt_flag As Integer
    Public terminauslieferung_flag As Integer
    Public gesamt_anlieferung_flag As Integer

    Public Programm_Gestartet_Flagge As Integer

    Public r_einlesen_tage As Integer
    Public exp_trennzeichen_str As String
    Public extra_auswahl_guid_nr As String
    Public extra_guid_nr As String

    Public Paket_ActPosition As Integer
    ''' <summary>
    ''' Holds one parcel position. Weights, amounts and dimensions are stored as text, so any
    ''' arithmetic on them needs a conversion, which fails on an empty or malformed entry. The
    ''' article data comes in five fixed blocks of six fields each, numbered 1 to 5, with no room
    ''' for a sixth article.
    ''' </summary>
    Structure PosDatenStruct

        Dim Gewicht As String
        Dim Kleinp_Flag As Integer
        Dim LQ_Flag As Integer
        Dim Nachnahme_Betrag As String
        Dim Höherversicherungs_Betrag As String
        Dim Verwendungszweck As String
        Dim Inhalt As String
        Dim Länge As String
        Dim Breite As String
        Dim Höhe As String
        Dim NVE_Nummer As String
        Dim Paketscheinnummer As String
        Dim R_Paketscheinnummer As String

        '==========ARTIKELDATEN==========

        Dim Artikel1_Bezeichnung As String
        Dim Artikel1_Ursprungsland As String
        Dim Artikel1_Zolltarifnummer As String
        Dim Artikel1_Nettogewicht As String
        Dim Artikel1_Zollwert As String
        Dim Artikel1_Zollwert_Währung As String

        Dim Artikel2_Bezeichnung As String
        Dim Artikel2_Ursprungsland As String
        Dim Artikel2_Zolltarifnummer As String
        Dim Artikel2_Nettogewicht As String
        Dim Artikel2_Zollwert As String
        Dim Artikel2_Zollwert_Währung As String

        Dim Artikel3_Bezeichnung As String
        Dim Artikel3_Ursprungsland As String
        Dim Artikel3_Zolltarifnummer As String
        Dim Artikel3_Nettogewicht As String
        Dim Artikel3_Zollwert As String
        Dim Artikel3_Zollwert_Währung As String

        Dim Artikel4_Bezeichnung As String
        Dim Artikel4_Ursprungsland As String
        Dim Artikel4_Zolltarifnummer As String
        Dim Artikel4_Nettogewicht As String
        Dim Artikel4_Zollwert As String
        Dim Artikel4_Zollwert_Währung As String

        Dim Artikel5_Bezeichnung As String
        Dim Artikel5_Ursprungsland As String
        Dim Artikel5_Zolltarifnummer As String
        Dim Artikel5_Nettogewicht As String
        Dim Artikel5_Zollwert As String
        Dim Artikel5_Zollwert_Währung As String

    End Structure

    ''' <summary>
    ''' The upper bound 501 leaves one slot above MAX_ANZ_PAKETE (500), so loops from 0 or from 1 up
    ''' to the maximum both stay inside the array. ImpExp_Paketdaten has the same bounds, so
    ''' positions can be copied index for index.
    ''' </summary>
    Public PaketDaten(501) As PosDatenStruct
    Public ImpExp_Paketdaten(501) As PosDatenStruct
    Public Paketnummer_Auftrag As Integer

    ''' <summary>
    ''' The position arrays declared above with bound 501 allow this maximum with one slot to spare.
    ''' </summary>
    Public Const MAX_ANZ_PAKETE As Integer = 500

    '########## Ab Mai 2018 ##########
    ' weltpaket-Datenfelder

    Public weltpaket_max_gewicht_kg As String
    ''' <summary>
    ''' All the limits in this block are held as text, so comparing one with a measured value needs
    ''' a numeric conversion first. Compared as strings, "25" sorts after "100", so a 25 cm parcel
    ''' would seem to exceed a 100 cm limit.
    ''' </summary>
    Public weltpaket_max_länge_cm As String
    Public weltpaket_max_höhe_cm As String
    Public weltpaket_max_breite_cm As String
    Public weltpaket_max_gurtmass_cm As String
    Public weltpaket_max_nachnahme_betrag As String
    Public weltpaket_rückschein_erlaubt As String
    Public weltpaket_sperrgut_erlaubt As String
    Public weltpaket_sperrgut_max_länge_cm As String
    Public weltpaket_sperrgut_max_gurtmass_cm As String
    Public weltpaket_TV_A_erlaubt As String
    Public weltpaket_TV_B_erlaubt As String
    Public weltpaket_entgeltzone As String
    Public weltpaket_zollinhaltserklärung_anzahl As String
    Public weltpaket_zollinhaltserklärung_sprache As String
    Public weltpaket_laufzeit_standard_tage As String
    Public weltpaket_laufzeit_premium_tage As String

    '############ Kundentextdateiimport ############

    Public kexpfelder_v(50) As String ' Feldbezeichnungen
    Public K_AuswIndex(12) As Integer
    Public K_DbankName As String
    Public K_TabName As String
    Public K_ExternFlag As Integer
    Public K_SortName1 As String
    Public K_SortName2 As String
    Public K_ConnectStr As String
    Public ExternCurrent As ADODB.Connection
    Public ADO_ExternCurrent As ADODB.Connection

    Public K_Imp_Index(15) As Integer
    Public K_Imp_DbankName As String
    Public K_Imp_TabName As String
    Public K_Imp_Flag As Integer
    Public K_Imp_ConnectStr As String
    Public K_Imp_Trennzeichen As String

    Public A_ExternFlag As Integer
    Public A_ExternConnectStr As String
    Public A_ExternSortName1 As String
    Public A_ExternSortName2 As String
    Public A_ExternDbankName As String
    Public A_ExternTabName As String

    Structure ExternAnbindungStruct
        Dim Importbeschreibung As String
        Dim Datenformat As String
        Dim Zeichensatz As String
        Dim Feldtrenner As String
        Dim Importpfad As String
        Dim Nicht_Einlesen As Integer
        Dim Tabname As String
        Dim Mandantenkürzel As String
        Dim Paketdienst As String
        Dim Suchfeld As String
        Dim Feldtyp As String
        Dim GUID_IdentNr As String
    End Structure

    Public ExternAnbindungDaten(100) As ExternAnbindungStruct

    Public extern_auftrag_datenformat As String
    Public extern_auftrag_zeichensatz As String
    Public extern_auftrag_trennzeichen As String
    Public extern_auftrag_kopfzeilen As Integer
    Public extern_auftrag_mandantenkürzel As String
    Public extern_auftrag_paketdienst As String
    Public extern_auftrag_paketscheinart As String
    Public extern_auftrag_service As String
    Public extern_auftrag_tabname As String
    Public extern_auftrag_arbeitsplatz As String
    Public extern_auftrag_inselzuschlag As String
    Public extern_auftrag_ldkz As String
    Public extern_auftrag_gewicht As String
    Public extern_auftrag_währung As String
    Public extern_auftrag_zahlungsart As String
    Public extern_auftrag_drucken_flagge As Integer
    Public extern_auftrag_keine_zuordnung_flagge As Integer
    Public extern_auftrag_land_mp_flagge As Integer
    Public extern_auftrag_gewicht_mp_flagge As Integer
    Public extern_auftrag_nn_aufteilen_flagge As Integer
    Public extern_auftrag_landumwandlungsdatei_flagge As Integer
    Public extern_auftrag_import_pfad As String
    Public extern_auftrag_zuordnung_v As String ' Anz.spalten / Abstand_Trennzeichen
    Public extern_auftrag_guid_nr As String

    ''' <summary>
    ''' Three parallel blocks of thirteen fields, prefixed GGS1, GGS2 and GGS3 with the same
    ''' suffixes in the same order. One position therefore carries at most three such entries, and
    ''' code that handles one block has to repeat the same steps for the other two.
    ''' </summary>
    Structure GGVS_Type
        Dim GGS1_UN_Nummer As String
        Dim GGS1_Stoffname As String
        Dim GGS1_Zusatz As String
        Dim GGS1_Klasse As String
        Dim GGS1_Nebengefahr As String
        Dim GGS1_Klassifizierungscode As String
        Dim GGS1_Verpackungsgruppe As String
        Dim GGS1_Verpackungsart As String
        Dim GGS1_Gewicht As String
        Dim GGS1_NEM_Gewicht As String
        Dim GGS1_Faktor As String
        Dim GGS1_TBC As String
        Dim GGS1_NAG As String
        Dim GGS2_UN_Nummer As String
        Dim GGS2_Stoffname As String
        Dim GGS2_Zusatz As String
        Dim GGS2_Klasse As String
        Dim GGS2_Nebengefahr As String
        Dim GGS2_Klassifizierungscode As String
        Dim GGS2_Verpackungsgruppe As String
        Dim GGS2_Verpackungsart As String
        Dim GGS2_Gewicht As String
        Dim GGS2_NEM_Gewicht As String
        Dim GGS2_Faktor As String
        Dim GGS2_TBC As String
        Dim GGS2_NAG As String
        Dim GGS3_UN_Nummer As String
        Dim GGS3_Stoffname As String
        Dim GGS3_Zusatz As String
        Dim GGS3_Klasse As String
        Dim GGS3_Nebengefahr As String
        Dim GGS3_Klassifizierungscode As String
        Dim GGS3_Verpackungsgruppe As String
        Dim GGS3_Verpackungsart As String
        Dim GGS3_Gewicht As String
        Dim GGS3_NEM_Gewicht As String
        Dim GGS3_Faktor As String
        Dim GGS3_TBC As String
        Dim GGS3_NAG As String
    End Structure

    ''' <summary>
    ''' The upper bound 501 is one above MAX_GGS_INDEX (500) and equals that of PaketDaten.
    ''' H_GGS_Posdaten has the same shape, so whole arrays can be copied slot by slot.
    ''' </summary>
    Public GGS_Posdaten(501) As GGVS_Type
    Public Const MAX_GGS_INDEX As Integer = 500

    Public Gefahrgut_Gesamtpunkte As Double
    Public lq_erf_index As Integer
    Public lq_feld_index As Integer
    Public lq_feld_str As String
    Public ggvs_vorhanden_flag As Integer

    Public H_GGS_Posdaten(501) As GGVS_Type

    ''' <summary>
    ''' Every field is text, Menge included, so totals over a row need a conversion first. Feld1 to
    ''' Feld10 share their numbering with Bezeichnung_Feld1 to Bezeichnung_Feld10 in
    ''' ArtikelverwaltungType further down.
    ''' </summary>
    Structure Artikeldaten_Type
        Dim Paketnummer As String
        Dim Menge As String
        Dim Referenznummer As String
        Dim Feld1 As String
        Dim Feld2 As String
        Dim Feld3 As String
        Dim Feld4 As String
        Dim Feld5 As String
        Dim Feld6 As String
        Dim Feld7 As String
        Dim Feld8 As String
        Dim Feld9 As String
        Dim Feld10 As String
    End Structure

    ''' <summary>
    ''' The first dimension has the same bounds as PaketDaten. The second runs to 51, one above
    ''' MAX_ARTIKEL_INDEX (50). H_Artikel_Posdaten matches the second dimension, so one row of
    ''' articles fits into it.
    ''' </summary>
    Public Artikel_Posdaten(501, 51) As Artikeldaten_Type
    Public H_Artikel_Posdaten(51) As Artikeldaten_Type

    Public Const MAX_ARTIKEL_INDEX As Integer = 50
    Public Const Max_Spalten_Pro_Feld As Integer = 50

    ''' <summary>
    ''' Opening hours come as text in two periods per weekday, morning and afternoon, each with an
    ''' open and a close time, from Monday to Sunday, which makes 28 fields. Distanz is text as
    ''' well, so sorting entries by distance needs a numeric conversion.
    ''' </summary>
    Structure PaketshopType
        Dim ShopId As String
        Dim Name As String
        Dim Strasse As String
        Dim Hausnummer As String
        Dim Land As String
        Dim Plz As String
        Dim Ort As String
        Dim Telefon As String
        Dim openMorning_monday As String
        Dim closeMorning_monday As String
        Dim openAfternoon_monday As String
        Dim closeAfternoon_monday As String
        Dim openMorning_tuesday As String
        Dim closeMorning_tuesday As String
        Dim openAfternoon_tuesday As String
        Dim closeAfternoon_tuesday As String
        Dim openMorning_wednesday As String
        Dim closeMorning_wednesday As String
        Dim openAfternoon_wednesday As String
        Dim closeAfternoon_wednesday As String
        Dim openMorning_thursday As String
        Dim closeMorning_thursday As String
        Dim openAfternoon_thursday As String
        Dim closeAfternoon_thursday As String
        Dim openMorning_friday As String
        Dim closeMorning_friday As String
        Dim openAfternoon_friday As String
        Dim closeAfternoon_friday As String
        Dim openMorning_saturday As String
        Dim closeMorning_saturday As String
        Dim openAfternoon_saturday As String
        Dim closeAfternoon_saturday As String
        Dim openMorning_sunday As String
        Dim closeMorning_sunday As String
        Dim openAfternoon_sunday As String
        Dim closeAfternoon_sunday As String
        Dim Distanz As String
    End Structure

    Public Paketshopdaten(10) As PaketshopType
    Public Paketshop_UserId As String
    Public Paketshop_Passwort As String
    Public paketshop_flag As Integer
    Public Login_Token_Str As String
    Public paketshop_gefunden_flagge As Integer
    Public paketshop_fehler_Str As String
    Public Paketshop_Adressen_Tooltip_Str As String

    ''' <summary>
    ''' All codes are stored as text, so iso_code keeps leading zeros such as "008"; converting it
    ''' to a number would turn it into 8 and break a text comparison. ISO_Land has two letters in
    ''' most rows, but Main gives three letters to rows 2 and 15, BAL and RUS.
    ''' </summary>
    Structure DPDType
        Dim Land As String
        Dim ISO_Land As String
        Dim iso_code As String
        Dim DPD_Land As String
        Dim DPD_Code As String
        Dim Land_Französisch As String
        Dim Land_Englisch As String
    End Structure

    ''' <summary>
    ''' To reach every row, a loop over this table must run To MAX_DPD_TEXT inclusive.
    ''' </summary>
    Public DPDTextDaten(53) As DPDType
    Public Const MAX_DPD_TEXT As Integer = 53

    Public Servicecode_Str As String
    Public Servicetext_Str As String
    Public Servicebeschreibung_Str As String
    Public Depot_Ldkz_Str As String

    Public kunden_datenformat As String
    Public kunden_zeichensatz As String
    Public kunden_trennzeichen As String
    Public kunden_kopfzeilen As Integer
    Public kunden_zuordnung_v As String
    Public kunden_landumwandlungsdatei_flagge As Integer

    Public kunden_import_index(220) As Integer ' Zeilen-Index KundenImport

    ''' <summary>
    ''' Anzahl_Kopfzeilen is text here, while kunden_kopfzeilen above is an Integer, so moving a
    ''' profile into the globals needs a conversion. CInt on an empty or non-numeric entry raises an
    ''' InvalidCastException.
    ''' </summary>
    Structure KundenimpType

        Dim Importbeschreibung As String
        Dim Datenformat As String
        Dim Zeichensatz As String
        Dim Feldtrenner As String
        Dim Anzahl_Kopfzeilen As String
        Dim Land As String

        Dim Landumwandlungsflagge As Integer
        Dim Importpfad As String
        Dim Tabname As String
        Dim Programmstart_Einlesen_Flagge As Integer
        Dim SQL_Löschen As String
        Dim Importbeschränkung_Einlesen_Flagge As Integer
        Dim ODBC_Name As String
        Dim ODBC_Nummer As String
        Dim Importfelder As String
        Dim GUID_Identnummer As String

    End Structure

    Public KundenimpAuswDaten(50) As KundenimpType

    Structure ArtikelverwaltungType

        Dim Beschreibung As String
        Dim Datenformat As String
        Dim Zeichensatz As String
        Dim Feldtrenner As String
        Dim Anzahl_Kopfzeilen As String
        Dim Importpfad As String
        Dim Tabname As String
        Dim Importfelder As String
        Dim GUID_Identnummer As String
        Dim Feldtyp_Referenznummer As String
        Dim Pfad_Datei_Formular As String
        Dim Formular_Drucken As String
        Dim Bezeichnung_Referenznummer As String
        Dim Bezeichnung_Feld1 As String
        Dim Bezeichnung_Feld2 As String
        Dim Bezeichnung_Feld3 As String
        Dim Bezeichnung_Feld4 As String
        Dim Bezeichnung_Feld5 As String
        Dim Bezeichnung_Feld6 As String
        Dim Bezeichnung_Feld7 As String
        Dim Bezeichnung_Feld8 As String
        Dim Bezeichnung_Feld9 As String
        Dim Bezeichnung_Feld10 As String

    End Structure

    Public Artikelverwaltungdaten(50) As ArtikelverwaltungType
    Public Artikel_Referenznummer As String

    Public auftrag_datenformat As String
    Public auftrag_zeichensatz As String
    Public auftrag_trennzeichen As String
    Public auftrag_kopfzeilen As Integer
    Public auftrag_semdatei As String
    Public auftrag_mandantenkürzel As String
    Public auftrag_paketdienst As String
    Public auftrag_paketscheinart As String
    Public auftrag_service As String
    Public auftrag_tabname As String
    Public auftrag_arbeitsplatz As String
    Public auftrag_inselzuschlag As String
    Public auftrag_ldkz As String
    Public auftrag_gewicht As String
    Public auftrag_währung As String
    Public auftrag_zahlungsart As String
    Public auftrag_batch_datei As String
    Public auftrag_drucken_flagge As Integer
    Public auftrag_nicht_einlesen_flagge As Integer
    Public auftrag_keine_zuordnung_flagge As Integer
    Public auftrag_land_mp_flagge As Integer
    Public auftrag_gewicht_mp_flagge As Integer
    Public auftrag_nn_aufteilen_flagge As Integer
    Public auftrag_landumwandlungsdatei_flagge As Integer
    Public auftrag_import_pfad As String
    Public auftrag_odbc_name As String
    ''' <summary>
    ''' This is a Double, while the matching ODBC_Nummer field of AuftragimpType below is text, so
    ''' values pass between the two only through a conversion; an empty text cannot be converted and
    ''' throws.
    ''' </summary>
    Public auftrag_odbc_nummer As Double
    Public auftrag_zuordnung_v As String ' Anz.spalten / Abstand_Trennzeichen
    Public auftrag_import_index(250) As Integer ' Zeilen-Index AuftragImport

    Public anz_datensätze_importiert As Long
    Public anz_fehlerhafte_datensätze As Long
    Public Fehler_Str As String
    Public nicht_einlesen_fehler_str As String
    Public Info_Str As String
    Public Original_Land As String
    Public Original_Plz As String

    ''' <summary>
    ''' Many fields carry the same names as the module-level auftrag_ globals above, so one selected
    ''' profile can be copied into those globals field by field. Wherever the types differ, the copy
    ''' needs a conversion, as for Anzahl_Kopfzeilen, which is text here, and auftrag_kopfzeilen,
    ''' which is an Integer.
    ''' </summary>
    Structure AuftragimpType

        Dim Importbeschreibung As String ' 1
        Dim Datenformat As String ' 2
        Dim Zeichensatz As String ' 3
        Dim Feldtrenner As String ' 4
        Dim ascii_code_feldtrenner As String ' *
        Dim Anzahl_Kopfzeilen As String ' 5
        Dim Mandant As String ' 6
        Dim Paketdienst As String ' *
        Dim Paketscheinart As String ' *
        Dim Expresspaket As String ' *
        Dim Importart As String ' *
        Dim Importpfad As String ' 7
        Dim Tabname As String ' 8
        Dim Semdatei As String ' 9
        Dim Arbeitsplatz As String ' *
        Dim Inselzuschlag As String ' *
        Dim Land As String ' *
        Dim Gewicht As String '  *
        Dim Währung As String ' *
        Dim Zahlungsart As String ' *
        Dim ODBC_Name As String ' 10
        Dim ODBC_Nummer As String ' 11
        Dim Importfelder As String ' 12
        Dim GUID_Identnummer As String '13

        Dim auftrag_land_mp_flagge As Integer ' 14
        Dim auftrag_gewicht_mp_flagge As Integer ' 15
        Dim auftrag_nn_aufteilen_flagge As Integer ' 16
        Dim auftrag_landumwandlungsdatei_flagge As Integer ' 17
        Dim auftrag_drucken_flagge As Integer ' 18
        Dim auftrag_keine_zuordnung_flagge As Integer
        Dim auftrag_nicht_einlesen_flagge As Integer

    End Structure

    Public AuftragimpAuswDaten(50) As AuftragimpType
    ''' <summary>
    ''' This field is declared before its type FehlerAuftragType, which VB allows because types are
    ''' resolved across the whole module. As a Structure it starts with all ten strings set to
    ''' Nothing.
    ''' </summary>
    Public FehlerAuftragDaten As FehlerAuftragType

    Structure FehlerAuftragType

        Dim Kundennummer As String
        Dim Name1 As String
        Dim Name2 As String
        Dim Name3 As String
        Dim Name4 As String
        Dim Strasse As String
        Dim Land As String
        Dim Plz As String
        Dim Ort As String
        Dim Lieferscheinnummer As String

    End Structure

    Public SMTP_Domainname_Str As String
    Public SMTP_Servername_Str As String
    Public SMTP_Serveradresse_Str As String
    Public SMTP_Serverport As Long
    Public SMTP_Versender_Str As String
    Public SMTP_Empfänger_Str As String
    Public SMTP_IP_Adresse As String
    Public SMTP_User_Name As String
    Public SMTP_User_Passwort As String

    Public AS_Hostname_Str As String
    Public AS_UserID_Str As String
    Public AS_Passwort_Str As String
    Public AS_Verzeichnis_Str As String
    ' Export
    Public AS_AuswPfad As String
    Public AS_Connect_Type As Integer
    Public AS_Transfer_Type As Integer
    Public AS_Firewall_Hostname_Str As String
    Public AS_Firewall_UserID_Str As String
    Public AS_Firewall_Passwort_Str As String
    Public AS_Firewall_Port_Str As String
    Public AS_Firewall_Type_Str As String
    ' Andere
    Public DepotExport_Hostname_Str As String
    Public DepotExport_UserID_Str As String
    Public DepotExport_Passwort_Str As String
    Public DepotExport_FTP_Verzeichnis_Str As String
    Public DepotExport_Firewall_Hostname_Str As String
    Public DepotExport_Firewall_UserID_Str As String
    Public DepotExport_Firewall_Passwort_Str As String
    Public DepotExport_Firewall_Port_Str As String
    Public DepotExport_Firewall_Type_Str As String
    Public DepotExport_Connect_Type As Integer
    Public DepotExport_Transfer_Type As Integer
    Public DepotExport_Verzeichnis_Str As String
    Public DepotExport_Zusatzfeld_Str As String

    Public Waage_Flag As Integer
    Public Waage_Name As String
    Public Waage_Sendebefehl As String
    Public Waage_Sendeabschluss1 As String
    Public Waage_Sendeabschluss2 As String
    Public Waage_Bufferlänge As String
    Public Waage_Einheit As String
    Public Waage_Daten_Anzeigen As String
    Public Waage_Daten_vonPos As Integer
    Public Waage_Daten_bisPos As Integer

    Public Artikel1_Bezeichnung_Str As String
    Public Artikel1_Ursprungsland_Str As String
    Public Artikel1_Zolltarifnummer_Str As String
    Public Artikel1_Nettogewicht_Str As String
    Public Artikel1_Zollwert_Str As String
    Public Artikel1_Zollwert_Währung_Str As String

    Public Artikel2_Bezeichnung_Str As String
    Public Artikel2_Ursprungsland_Str As String
    Public Artikel2_Zolltarifnummer_Str As String
    Public Artikel2_Nettogewicht_Str As String
    Public Artikel2_Zollwert_Str As String
    Public Artikel2_Zollwert_Währung_Str As String

    Public Artikel3_Bezeichnung_Str As String
    Public Artikel3_Ursprungsland_Str As String
    Public Artikel3_Zolltarifnummer_Str As String
    Public Artikel3_Nettogewicht_Str As String
    Public Artikel3_Zollwert_Str As String
    Public Artikel3_Zollwert_Währung_Str As String

    Public Artikel4_Bezeichnung_Str As String
    Public Artikel4_Ursprungsland_Str As String
    Public Artikel4_Zolltarifnummer_Str As String
    Public Artikel4_Nettogewicht_Str As String
    Public Artikel4_Zollwert_Str As String
    Public Artikel4_Zollwert_Währung_Str As String

    Public Artikel5_Bezeichnung_Str As String
    Public Artikel5_Ursprungsland_Str As String
    Public Artikel5_Zolltarifnummer_Str As String
    Public Artikel5_Nettogewicht_Str As String
    Public Artikel5_Zollwert_Str As String
    Public Artikel5_Zollwert_Währung_Str As String

    '###########################################################################

    Public memento_flag As Integer
    Public quadato_quadato_flag As Integer
    Public minedor_flag As Integer
    Public landaren_flag As Integer
    Public selvavo_flag As Integer
    Public wellarel_flag As Integer
    Public ralteria_flag As Integer
    Public dalvovio_spezial1_flag As Integer
    Public dalvovio_spezial2_flag As Integer
    Public intact_spezial_flag As Integer
    Public garnovel_spezial_flag As Integer
    Public calsazo_spezial_flag As Integer
    Public elvolix_spezial_flag As Integer
    Public dorbevio_flag As Integer
    Public calvitia_flag As Integer
    Public teldator_flag As Integer
    Public ipo_flag As Integer
    Public jalvelia_flag As Integer
    Public fentedor_flag As Integer
    Public zenrito_flag As Integer
    Public cyvelin_flag As Integer
    Public valnovio_flag As Integer
    Public obmeria_flag As Integer
    Public eldetia_flag As Integer
    Public dorrevia_flag As Integer
    Public lormebex_flag As Integer
    Public pelvivik_flag As Integer
    Public zalnenex_flag As Integer
    Public fendato_flag As Integer
    Public lanmevio_flag As Integer
    Public renvetor_flag As Integer
    Public lorverix_flag As Integer
    Public belsaza_flag As Integer
    Public calbenor_flag As Integer
    Public norvavio_flag As Integer
    Public beldefen_flag As Integer
    Public quavebex_flag As Integer
    Public evvatra_flag As Integer
    Public torrorio_flag As Integer
    Public fennoren_verlag_flag As Integer
    Public nordemex_flag As Integer
    Public raldaren_flag As Integer
    Public torberen_flag As Integer
    Public meltevia_flag As Integer
    Public scandatei_flag As Integer
    Public dordanix_center_flag As Integer
    Public bratalin_flag As Integer
    Public melvalix_flag As Integer
    Public quasator_flag As Integer
    Public budget_flag As Integer
    Public renvator_flag As Integer
    Public torsario_flag As Integer
    Public dorrevik_flag As Integer
    Public zenbefen_flag As Integer
    Public briterel_flag As Integer
    Public lanmeza_flag As Integer
    Public galrorel_flag As Integer
    Public torvinia_flag As Integer
    Public jalrelio_flag As Integer
    Public belnoza_flag As Integer
    Public brilelio_flag As Integer
    Public alpha_flag As Integer
    Public telrovo_flag As Integer
    Public bug_flag As Integer
    Public wellatro_flag As Integer
    Public obrevio_flag As Integer
    Public schäfer_flag As Integer
    Public cyvovan_flag As Integer
    Public mitatra_flag As Integer
    Public mitatra_flag1 As Integer
    Public mitatra_flag2 As Integer
    Public mitatra_flag3 As Integer
    Public mitatra_flag4 As Integer
    Public mitatra_flag5 As Integer
    Public mitatra_flag6 As Integer
    Public mitatra_flag7 As Integer
    Public mitatra_flag8 As Integer
    Public mitatra_flag9 As Integer
    Public mitatra_flag10 As Integer
    Public ixdaria_flag As Integer
    Public alnoro_flag As Integer
    Public elmerio_flag As Integer
    Public raldevex_flag As Integer
    Public soltaria_logistik_flag As Integer
    Public taltetix_flag As Integer
    Public fenvofen_flag As Integer
    Public zalveza_flag As Integer
    Public jalvelin_flag As Integer
    Public draretro_flag As Integer
    Public telbetec_flag As Integer
    Public selvazo_flag As Integer
    Public solidus_spezial_flag As Integer
    Public quabefen_flag As Integer
    Public quanotec_flag As Integer
    Public norlerio_flag As Integer
    Public elvolix_flag As Integer
    Public obbetix_flag As Integer
    Public synezo_flag As Integer
    Public elraria_flag As Integer
    Public welladex_flag As Integer
    Public zaldatec_flag As Integer
    Public pro_dalterex_flag As Integer
    Public plz_holland_flag As Integer
    Public pelvera_flag As Integer
    Public elvivio_flag As Integer
    Public evralin_flag As Integer
    Public gardazo_flag As Integer
    Public valvivik_flag As Integer
    Public garvovan_flag As Integer
    Public a1_flag As Integer
    Public teldevel_flag As Integer
    Public calbeto_flag As Integer
    Public jalviria_flag As Integer
    Public renlelor_flag As Integer
    Public valnevex_flag As Integer
    Public velralor_flag As Integer
    Public ralsaro_flag As Integer
    Public ralsaro_fenster_flag As Integer
    Public vortex_flag As Integer
    Public fenvitor_flag As Integer
    Public elbevio_flag As Integer
    Public ress_flag As Integer
    Public torlenor_flag As Integer
    Public ralleren_flag As Integer
    Public dralenor_flag As Integer
    Public lorvolio_flag As Integer
    Public quavodex_flag As Integer
    Public cylanor_flag As Integer
    Public sellator_flag As Integer
    Public schneider_flag As Integer
    Public dranerio_flag As Integer
    Public fakir_flag As Integer
    Public gewfix_flag As Integer
    Public dalleza_flag As Integer
    Public holland_alpha_flag As Integer
    Public ueber20_flag As Integer
    Public brareria_flag As Integer
    Public scan_frei1_flag As Integer
    Public zentatra_flag As Integer
    Public exp171_flag As Integer
    Public peldania_flag As Integer
    Public zalbevel_flag As Integer
    Public quaverel_flag As Integer
    Public renvidex_flag As Integer
    Public lanlevo_flag As Integer
    Public dalleza2_flag As Integer
    Public dradatix_flag As Integer
    Public selmelia_flag As Integer
    Public mellefen_flag As Integer
    Public fischer_flag As Integer
    Public pelvivik2_flag As Integer
    Public selmelia2_flag As Integer
    Public gew171_flag As Integer
    Public englisch_französisch_flag As Integer
    Public belratec_flag As Integer
    Public expint_eu_flag As Integer
    Public bradezo_flag As Integer
    Public gewicht_aufteilen_flag As Integer
    Public expcsv_flag As Integer
    Public mitarex_flag As Integer
    Public daldano_flag As Integer
    Public bratalin2_flag As Integer
    Public dalnotro_flag As Integer
    Public mivinix_flag As Integer
    Public expmax_flag As Integer
    Public pelsaza_flag As Integer
    Public mail_depot_flag As Integer
    Public hero_flag As Integer
    Public dralenor2_flag As Integer
    Public gew130_flag As Integer
    Public lorvovel_flag As Integer
    Public zalrevel_flag As Integer
    Public lanrotix_flag As Integer
    Public melbevel_flag As Integer
    Public dorrora_flag As Integer
    Public tr1_flag As Integer
    Public tr2_flag As Integer
    Public tr2_171_flag As Integer
    Public zenvetro_flag As Integer
    Public dalnotro2_flag As Integer
    Public zalvovan1_flag As Integer
    Public zalvovan2_flag As Integer
    Public cylarel_flag As Integer
    Public drarario_flag As Integer
    Public reifen_markt_flag As Integer
    Public bratalin3_flag As Integer
    Public evvirex_flag As Integer
    Public galsalin_flag As Integer
    Public belralor_flag As Integer
    Public reifen_skandinavien_flag As Integer
    Public galsalin2_flag As Integer
    Public sharp_flag As Integer
    Public ralvirex_flag As Integer
    Public welnozo_flag As Integer
    Public cyvotor_flag As Integer
    Public zenrevik_flag As Integer
    Public caltara_flag As Integer
    Public mirolix_flag As Integer
    Public bunny_flag As Integer
    Public mirolix2_flag As Integer
    Public obratro_flag As Integer
    Public wk_flag As Integer
    Public melbera_schneider_flag As Integer
    Public nippon_flag As Integer
    Public rc_flag As Integer
    Public zentatra2_flag As Integer
    Public pelvobex_flag As Integer
    Public lang_flag As Integer
    Public scan_exp_flag As Integer
    Public jalrilin_flag As Integer
    Public valnoria_flag As Integer
    Public scan_exp171_flag As Integer
    Public tellarel_flag As Integer
    Public dalnonix_flag As Integer
    Public norbezo_flag As Integer
    Public real_melteto_flag As Integer
    Public zalsarex_flag As Integer
    Public pdf_171_flag As Integer
    Public drasara_flag As Integer
    Public belsaro_flag As Integer
    Public obrotia_flag As Integer
    Public mpsexpverz_flag As Integer
    Public cyvitro_flag As Integer
    Public belsaro2_flag As Integer
    Public norriro_flag As Integer
    Public vallavex_flag As Integer
    Public ftp_router_flag As Integer
    Public ralvezo_flag As Integer
    Public nordevik_flag As Integer
    Public kunden_171_flag As Integer
    Public nonimporterror_flag As Integer
    Public dalmedex_flag As Integer
    Public tr3_171_flag As Integer
    Public garnelia_flag As Integer
    Public zalnenex2_flag As Integer
    Public zalveza2_flag As Integer
    Public valvivik2_flag As Integer
    Public repair_center_flag As Integer
    Public rueck_info1_flag As Integer
    Public valvivik3_flag As Integer
    Public obbera_flag As Integer
    Public fendaria_flag As Integer
    Public obbera2_flag As Integer
    Public priviren_chemie_flag As Integer
    Public velvero_flag As Integer
    Public cydeto_flag As Integer
    Public melteto_flag As Integer
    Public priviren2_chemie_flag As Integer
    Public dalritro_flag As Integer
    Public jaeger_flag As Integer
    Public zenberex_flag As Integer
    Public exp_kopie_flag As Integer
    Public obbera3_flag As Integer
    Public obbera4_flag As Integer
    Public lorlavex_flag As Integer
    Public test1_flag As Integer
    Public valvizo_flag As Integer
    Public quaveto_flag As Integer
    Public weck_flag As Integer
    Public pelvidex_flag As Integer
    Public exapaq_flag As Integer
    Public bergland_flag As Integer
    Public adam_flag As Integer
    Public b2c_auto_flag As Integer
    Public callevan_flag As Integer
    Public symerix_flag As Integer
    Public calredex_flag As Integer
    Public test2_flag As Integer
    Public zalnetia_flag As Integer
    Public bravatia_flag As Integer
    Public engel_flag As Integer
    Public ohl_flag As Integer
    Public fenribex_flag As Integer
    Public erc_flag As Integer
    Public quatanex_flag As Integer
    Public ics_flag As Integer
    Public dorlator_flag As Integer
    Public nox_flag As Integer
    Public dalnonix2_flag As Integer
    Public ett_flag As Integer
    Public flexfrei1_flag As Integer
    Public flexfrei2_flag As Integer
    Public flexfrei3_flag As Integer
    Public flextel_flag As Integer
    Public flexai_flag As Integer
    Public elvera_flag As Integer
    Public calredex2_flag As Integer
    Public calredex3_flag As Integer
    Public bradeno_flag As Integer
    Public calredex4_flag As Integer
    Public pelvivik3_flag As Integer
    Public belsaro_fehler_guid_v(10) As String
    Public belsaro_fehler_meldung_v(10) As String
    Public belsaro_fehler_index As Integer
    Public belsaro_reparatur_index As Integer
    Public belsaro_fehler_edit_flag As Integer

    Public sevmail_flag As Integer
    Public erf_v6_flag As Integer
    Public usb_stick_flag As Integer
    Public frech_Public_flag As Integer
    Public dpd171_export_flag As Integer
    Public fakir_import_flag As Integer
    Public brareria_hvs_flag As Integer
    Public quavodex_uebernahme_flag As Integer
    Public drarario_addnew_flag As Integer
    Public lang_addnew_flag As Integer
    Public belsaro_automatisch_flag As Integer
    Public quatanex_fehler_flagge As Integer
    Public quatanex_ändern_flagge As Integer
    Public gewwaage_flag As Integer
    Public fk_zaehler As Long
    Public dpd101_extern_anbindung_flag As Integer
    Public zweitimport_flag As Integer
    Public scanfrei1_mandant_v(20) As String
    Public Mitarbeiter_Kürzel As String
    Public Bearbeiter_Kürzel As String
    Public delisprint_pakart As Integer
    Public delisprint_kleinp_flag As Integer
    Public delisprint_express_str As String
    Public express_einlese_str As String
    ''' <summary>
    ''' Has the same upper bound, 501, as PaketDaten, so one weight string per parcel position fits
    ''' index for index when weights are copied between the two.
    ''' </summary>
    Public gewicht_einlese_v(501) As String
    Public gls_pakart As Integer
    Public gls_kleinp_flag As Integer
    Public gls_express_str As String
    Public anz_mitarex_pakete As Long
    Public belsaro_np_flag As Integer
    ''' <summary>
    ''' Until something is assigned, this holds the default Date value, which lies before any real
    ''' date, so a validity test of the form today &lt;= this value fails on the unset field.
    ''' </summary>
    Public galsalin_gültig_bis_datum As Date
    Public zalveza_original_waage_str As String
    Public obbera3_archiv_flag As Integer
    Public jalrilin_pfad_str As String
    Public Jalrilin_Zusatztext_Seite1(10) As String
    Public Jalrilin_Zusatztext_Seite2(10) As String
    Public Jalrilin_Zusatztext_Seite3(10) As String
    Public Jalrilin_Standardtext_Seite1_Str As String
    Public Jalrilin_Standardtext_Seite2_Str As String
    Public jalrilin_anzahl_zeilen_zusatztext As Integer
    Public jalrilin_anzahl_standardzeilen_Seite1 As Integer
    Public jalrilin_anzahl_standardzeilen_Seite2 As Integer
    Public Priviren_GUID_IdentStr As String
    Public Adam_Kartonvolumen As String
    Public Adam_Gewicht As String
    Public Adam_Auftragnummer As String

    Public Symerix_Hostname_Str As String
    Public Symerix_UserID_Str As String
    Public Symerix_Passwort_Str As String
    Public Symerix_Account_Str As String
    Public Symerix_Connect_Type As Integer
    Public Symerix_Transfer_Type As Integer
    Public Symerix_Firewall_Hostname_Str As String
    Public Symerix_Firewall_UserID_Str As String
    Public Symerix_Firewall_Passwort_Str As String
    Public Symerix_Firewall_Port_Str As String
    Public Symerix_Firewall_Type_Str As String
    Public Symerix_FTP_Verzeichnis_Str As String

    '###########################################################################

    Public Const Max_Anzahl_Standardtextzeilen_Seite1 As Integer = 45
    Public Const Max_Anzahl_Standardtextzeilen_Seite2 As Integer = 65
    '############## Statistik Data ########################
    Structure LCodeType
        Dim LCode As String
        Dim ISO_Land As String
    End Structure

    ''' <summary>
    ''' Same fields as LCodeType but a separate type, so arrays of the two cannot be assigned to
    ''' each other.
    ''' </summary>
    Structure ISK_LCodeType
        Dim LCode As String
        Dim ISO_Land As String
    End Structure

    Structure ISO_CodeType
        Dim Landname As String
        Dim Land As String
        Dim LCode As String
    End Structure

    ''' <summary>
    ''' The three tables have different sizes, 101, 201 and 251 entries, so a loop written for one
    ''' cannot be reused for another without changing its bound. Each entry starts with Nothing in
    ''' its string fields.
    ''' </summary>
    Public LCodeDaten(100) As LCodeType
    Public ISK_LCodeDaten(200) As ISK_LCodeType
    Public ISO_CodeDaten(250) As ISO_CodeType

    Public Normal_Pakete As Long
    Public P_Letter As Long
    Public Unfrei_Pakete As Long

    Public Nachnahme_Pakete As Long
    Public Austausch_Pakete As Long
    Public Rückhol_Pakete As Long
    Public Reifen_Pakete As Long
    Public DPDMail_Pakete As Long
    Public Service_Gesamt_Pakete As Long
    Public Kein_Preis_Pakete As Long
    Public Express8_Pakete As Long
    Public Express10_Pakete As Long
    Public Express12_Pakete As Long
    Public Express18_Pakete As Long
    Public Samstag12_Pakete As Long
    Public Express_International_Pakete As Long
    Public Express_Guarantee_Pakete As Long

    Public Express8_Nachnahme_Pakete As Long
    Public Express10_Nachnahme_Pakete As Long
    Public Express12_Nachnahme_Pakete As Long
    Public Express18_Nachnahme_Pakete As Long
    Public Samstag12_Nachnahme_Pakete As Long
    Public Kleinpakete As Long

    ''' <summary>
    ''' Prices are summed as Double, which carries binary rounding: adding 0.1 ten times gives
    ''' 0.9999999999999999, not 1. Totals should therefore be rounded to cents before they are shown
    ''' or compared for equality.
    ''' </summary>
    Public Normal_Preis As Double
    Public ParcelLetter_Preis As Double

    Public Unfrei_Preis As Double
    Public Nachnahme_Preis As Double
    Public Austausch_Preis As Double
    Public Rückhol_Preis As Double
    Public DPDMail_Preis As Double
    Public Reifen_Preis As Double
    Public Express8_Preis As Double
    Public Express10_Preis As Double
    Public Express12_Preis As Double
    Public Express18_Preis As Double
    Public Samstag12_Preis As Double

    Public Express8_Nachnahme_Preis As Double
    Public Express10_Nachnahme_Preis As Double
    Public Express12_Nachnahme_Preis As Double
    Public Express18_Nachnahme_Preis As Double
    Public Samstag12_Nachnahme_Preis As Double
    Public ExpressInternational_Preis As Double
    Public ExpressGuarantee_Preis As Double
    Public Service_Gesamt_Preis As Double

    Public Hermes_Express8_Pakete As Long
    Public Hermes_Express10_Pakete As Long
    Public Hermes_Express12_Pakete As Long
    Public Hermes_Abenddienst_Pakete As Long
    Public Hermes_Abhol_Pakete As Long

    Public Hermes_Express8_Preis As Double
    Public Hermes_Express10_Preis As Double
    Public Hermes_Express12_Preis As Double
    Public Hermes_Abenddienst_Preis As Double
    Public Hermes_Abhol_Preis As Double

    Public OPEXX_Express8_Pakete As Long
    Public OPEXX_Express9_Pakete As Long
    Public OPEXX_Express10_Pakete As Long
    Public OPEXX_Express11_Pakete As Long
    Public OPEXX_Express12_Pakete As Long
    Public OPEXX_Express14_Pakete As Long
    Public OPEXX_Express_International_Pakete As Long


    Public OPEXX_Express8_Preis As Double
    Public OPEXX_Express9_Preis As Double
    Public OPEXX_Express10_Preis As Double
    Public OPEXX_Express11_Preis As Double
    Public OPEXX_Express12_Preis As Double
    Public OPEXX_Express14_Preis As Double
    Public OPEXX_Express_International_Preis As Double

    Public Transoflex_Express8_Pakete As Long
    Public Transoflex_Express10_Pakete As Long
    Public Transoflex_Express12_Pakete As Long
    Public Transoflex_Abenddienst_Pakete As Long
    Public Transoflex_Abhol_Pakete As Long

    Public Transoflex_Express8_Preis As Double
    Public Transoflex_Express10_Preis As Double
    Public Transoflex_Express12_Preis As Double
    Public Transoflex_Abenddienst_Preis As Double
    Public Transoflex_Abhol_Preis As Double

    Public GesSendung_Str As String
    Public GesPakete_Str As String
    Public GesGewicht_Str As String
    Public GesPreis_Str As String
    Public statistik_auswahl_flagge As Integer
    ''' <summary>
    ''' Like tbl_global, this Recordset exists from module load but stays closed until opened, so
    ''' its State, not a test for Nothing, shows whether it holds data.
    ''' </summary>
    Public tbl_statistik As New ADODB.Recordset
    Public WeitereStat_v(9) As String
    Public WeitereFeldname As String
    '############ <WELTUHR> ############

    Structure UhrType
        Dim Stadt As String
        Dim Zeitunterschied_Stunden As String
    End Structure

    Public WeltuhrDaten(100) As UhrType

    'Download-Vari
    Public FBM As String

    Public FAddNewFlag As Integer
    Public FEditFlag As Integer
    '--------------------------------------------------------------------------------
    'MessageBox
    '--------------------------------------------------------------------------------
    Public Const MB_OK = 0
    ''' <summary>
    ''' These are the Win32 MessageBox values: MB_YESNO shows Yes and No, and a Yes answer returns
    ''' IDYES (6). YES repeats that value.
    ''' </summary>
    Public Const MB_YESNO = 4
    ''' <summary>
    ''' MsgBox with MsgBoxStyle.YesNo returns MsgBoxResult.Yes, whose value is also 6, so its result
    ''' can be compared with IDYES directly.
    ''' </summary>
    Public Const IDYES = 6
    ''' <summary>
    ''' IDNO (7) equals MsgBoxResult.No in the same way, so a No answer can be tested against either
    ''' one.
    ''' </summary>
    Public Const IDNO = 7

    ''' <summary>
    ''' MODAL, HOURGLASS and DEFAULT_MOUSE carry the classic VB values for a modal Show and for the
    ''' hourglass and default mouse pointers. In this module the cursor is switched through
    ''' SetHourGlass and ResetMouse with .NET Cursors objects instead.
    ''' </summary>
    Public Const MODAL = 1
    Public Const HOURGLASS = 11
    Public Const DEFAULT_MOUSE = 0
    Public Const YES = 6


    Public Const MSGBOX_TYPE = 308
    ''' <summary>
    ''' These match the text that Boolean.ToString produces for True and False.
    ''' </summary>
    Public Const TRUE_ST = "True"
    Public Const FALSE_ST = "False"
    Public Const EOF_ERR = 626

    '############ Zeichenkettenfunktionen ############
    Private vbFromUnicode As VbStrConv
    Public hLlJob As Integer
    Public nLanguage As Integer

    ''' <summary>
    ''' The byte array starts as Nothing. A GUID occupies 16 bytes, so the array has to be allocated
    ''' with that many elements before anything writes a GUID into it.
    ''' </summary>
    Structure tGUID
        Dim bytes() As Byte
    End Structure

    ''' <summary>
    ''' Replaces datenpfad with the first line of datenpfad.txt in the program folder. Further lines
    ''' are ignored, and the value is not trimmed, so trailing blanks become part of the path. A
    ''' missing file keeps the earlier value. An empty file makes ReadLine return Nothing, which
    ''' then overwrites it.
    ''' </summary>
    Public Sub Check_Datenpfad()
        Try
            Dim actpfad_filename_str As String
            Dim actzeile As String
            ' The Mid test needs a non-empty actpfad: with a length of 0 the start position would
            ' be 0, which Mid rejects. The same test comes before every file name this module
            ' builds from actpfad.
            If Mid(actpfad, Len(actpfad), 1) <> "\" Then actpfad_filename_str = actpfad & "\datenpfad.txt" Else actpfad_filename_str = actpfad & "datenpfad.txt"
            ' OpenText reads the file as UTF-8 unless a byte order mark says otherwise, so a path
            ' saved in an ANSI code page with umlauts comes back with replacement characters in
            ' place of those letters.
            Dim meinTextReader As System.IO.StreamReader = System.IO.File.OpenText(actpfad_filename_str)
            actzeile = meinTextReader.ReadLine
            datenpfad = actzeile
            meinTextReader.Close()
        Catch fileNotFoundException As System.IO.FileNotFoundException
        Catch ex As Exception
            ' A missing folder, a locked file or denied access lands here and is shown to the
            ' user. datenpfad keeps the program folder that Main gave it, because each of these
            ' failures happens before the assignment.
            MessageBox.Show(ex.Message, "Fehler / Funktion Check_Datenpfad")
        End Try
    End Sub
    ''' <summary>
    ''' Only the presence of usb_stick.txt counts; its content is never read. The flag is cleared
    ''' first, so a missing file leaves 0, and it becomes 1 only after the open succeeds.
    ''' </summary>
    Public Sub Check_USB_Stick()
        Try
            usb_stick_flag = 0
            Dim actpfad_filename_str As String
            Dim meinTextReader As System.IO.StreamReader

            If Mid(actpfad, Len(actpfad), 1) <> "\" Then actpfad_filename_str = actpfad & "\usb_stick.txt" Else actpfad_filename_str = actpfad & "usb_stick.txt"
            meinTextReader = System.IO.File.OpenText(actpfad_filename_str)
            ' The flag is raised only after OpenText returns, so a file that exists but cannot be
            ' opened, for example because access is denied, leaves 0 and shows the message below
            ' instead.
            usb_stick_flag = 1
            meinTextReader.Close()
        Catch fileNotFoundException As System.IO.FileNotFoundException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler / Funktion Check_USB_Stick")
        End Try
    End Sub
    ''' <summary>
    ''' Returns "" when wartung.txt is absent, empty, or starts with a blank line, and a non-empty
    ''' path otherwise. Main treats any non-empty result as a maintenance case: it starts that path
    ''' as a process and then ends the program.
    ''' </summary>
    Public Function Check_Wartungsflagge() As String
        ' The return variable starts as "" so that the Catch branches, which assign nothing, still
        ' give an empty result, and Main then takes no maintenance action.
        Check_Wartungsflagge = ""
        Dim Filenamestr As String
        Check_Wartungsflagge = ""
        Filenamestr = ""
        Dim Filenamestr_vollst As String
        Dim meinTextReader As System.IO.StreamReader
        Try
            If Mid(actpfad, Len(actpfad), 1) <> "\" Then Filenamestr_vollst = actpfad & "\wartung.txt" Else Filenamestr_vollst = actpfad & "wartung.txt"
            Dim actzeile As String
            Dim Dateiname_Str As String
            Dateiname_Str = ""

            meinTextReader = System.IO.File.OpenText(Filenamestr_vollst)
            ' An empty file makes ReadLine return Nothing. VB's Trim and Len treat that as an
            ' empty string, so the test below is simply false instead of throwing.
            actzeile = meinTextReader.ReadLine
            ' A non-blank first line names the maintenance program, which lies in the program folder.
            If Len(Trim(actzeile)) > 0 Then
                ' With actpfad C:\prog and a first line of two blanks, setup.exe and one blank,
                ' the result is C:\prog\setup.exe, because Trim removes the blanks before the name
                ' is joined to the folder.
                Dateiname_Str = Trim(actzeile)
                If Mid(actpfad, Len(actpfad), 1) <> "\" Then Filenamestr = actpfad & "\" & Dateiname_Str Else Filenamestr = actpfad & Dateiname_Str
            End If
            meinTextReader.Close()
            Check_Wartungsflagge = Filenamestr
        Catch fileNotFoundException As System.IO.FileNotFoundException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler / Funktion Check_Wartungsflagge")
        End Try
    End Function
    ''' <summary>
    ''' Reads the key Programm_Gestartet in section START of multi_pdp.ini. Sets
    ''' Programm_Gestartet_Flagge to -1 when the value is TRUE and leaves it at 0 otherwise. The
    ''' flag is cleared first, so every failure path leaves the single-instance check off.
    ''' </summary>
    Public Sub Load_Programm_Gestartet_Flagge()
        Try

            Dim start_pfad As String
            Programm_Gestartet_Flagge = 0
            Dim hauptwinpfad As String
            Dim strPrintkennzeichen As String
            Dim pfad_und_datei As String
            Dim strLine As String
            Dim returnvalue As Long
            '------------------------------------------------------------------

            start_pfad = System.Environment.GetEnvironmentVariable("windir")
            ' If windir is not set, start_pfad is Nothing and + yields just \multi_pdp.ini, a path
            ' that resolves to the root of the current drive.
            pfad_und_datei = start_pfad + "\multi_pdp.ini"
            ' An empty or Nothing pfad_ini_datei keeps the ini file in the folder named by the
            ' windir variable. Otherwise the file is expected in pfad_ini_datei, which may or may
            ' not end in a backslash. Main assigns no pfad_ini_datei before calling this.
            If Len(pfad_ini_datei) > 0 Then
                If Mid(pfad_ini_datei, Len(pfad_ini_datei), 1) <> "\" Then
                    pfad_und_datei = pfad_ini_datei & "\multi_pdp.ini"
                Else
                    pfad_und_datei = pfad_ini_datei & "multi_pdp.ini"
                End If
            End If
            ' The reader is opened and closed at once only to test that the file exists. A missing
            ' multi_pdp.ini raises FileNotFoundException, which the empty Catch swallows, so the
            ' flag stays 0 and no message appears. A missing folder raises
            ' DirectoryNotFoundException instead, and the general Catch shows it.
            Dim meinTextReader As System.IO.StreamReader =
            System.IO.File.OpenText(pfad_und_datei)

            meinTextReader.Close()

            ' GetPrivateProfileString writes into a buffer the caller allocates. The 256 spaces
            ' here match the nSize of 256 passed in the call. When the section or key is missing,
            ' the empty default "" comes back.
            hauptwinpfad = Space(256)
            ' The arguments are, in order, the section START, the key Programm_Gestartet, the
            ' default "", the buffer, its size and the file path. A bare file name would be looked
            ' up in the Windows folder, so the full path built above decides which file is read.
            returnvalue = GetPrivateProfileString("START",
            "Programm_Gestartet",
            "", hauptwinpfad, 256, pfad_und_datei)

            ' Trim removes the spaces left over from Space(256) on both sides of the returned
            ' value.
            strLine = Trim(hauptwinpfad)

            ' The trimmed value loses its last character before the comparison, so "TRUE" matches
            ' only when one more character follows it in the returned buffer. If the trimmed value
            ' is empty, Mid gets a length of -1, which it rejects, and the general Catch below
            ' reports that exception.
            strPrintkennzeichen = Mid(strLine, 1, Len(strLine) - 1)

            ' A trimmed value of one character, such as X, gives Mid a length of zero, so this
            ' test is false and the flag stays 0. Only a value whose first four characters read
            ' TRUE in any casing, followed by exactly one more character, passes the comparison
            ' inside.
            If Len(strPrintkennzeichen) > 0 Then
                ' The flag is set to -1, not 1, because Main compares it with True, and VB turns
                ' True into -1 when comparing with an Integer. Any other value, 1 included, leaves
                ' the single-instance check off. UCase$ makes the match case-insensitive, so
                ' "true" and "True" count as well.
                If UCase$(strPrintkennzeichen) = "TRUE" Then Programm_Gestartet_Flagge = -1
            End If

        Catch fileNotFoundException As System.IO.FileNotFoundException
        Catch ex As Exception
            ' Every failure reaches this point with Programm_Gestartet_Flagge already cleared to
            ' 0, so after the message closes Main starts without the single-instance check.
            MessageBox.Show(ex.Message, "Fehler / Funktion Load_Programm_Gestartet_Flagge")
        End Try
    End Sub
    ''' <summary>
    ''' Returns -1 when the executable name of any running process contains sFileName, compared
    ''' without regard to case, and 0 otherwise. The test is a substring match, so "app.exe" also
    ''' matches "myapp.exe". With On Error Resume Next, errors inside never reach the caller.
    ''' </summary>
    Public Function IsEXERunning(ByVal sFileName As String) As Long

        ' Each failing statement is skipped and execution goes on with the next. If the
        ' ProcessFirst call fails, lRetVal keeps its initial 0, the loop is never entered, and the
        ' result is 0.
        On Error Resume Next

        ' The function's result is never assigned 0 here; a Long function returns 0 by default,
        ' and that default is the not-found answer.
        Dim uProcess32 As PROCESSENTRY32
        Dim hSnapshot As Long
        ' The & type character makes lRetVal a Long, the same type the process functions return.
        Dim lRetVal&

        ' The name field is pre-sized to MAX_PATH (260) characters before the snapshot is walked.
        uProcess32.szexeFile = Space(MAX_PATH)

        ' TH32CS_SNAPPROCESS (2) asks for a list of processes only, and for that kind of snapshot
        ' the process ID argument 0 is ignored.
        hSnapshot = CreateToolhelpSnapshot(TH32CS_SNAPPROCESS, 0)
        '"CreateToolhelp32Snapshot" am 06.01.99 korr.

        If Not hSnapshot = 0 Then                                ' okay, Liste der Prozesse abrufbar

            ' Process32First requires dwSize to hold the structure size before the first call.
            uProcess32.dwSize = Marshal.SizeOf(uProcess32)

            ' The structure is passed ByRef, so the first entry comes back in uProcess32 itself
            ' and the loop can test its name at once.
            lRetVal = ProcessFirst(hSnapshot, uProcess32)

            ' A Long used as the loop condition counts as True when it is nonzero, so the loop
            ' runs as long as the last ProcessFirst or ProcessNext call reported an entry.
            Do While lRetVal                                    ' Liste aller laufenden Programme durchsuchen

                ' szexeFile holds only the executable's file name, so a sFileName that includes a
                ' folder, such as C:\x\app.exe, never matches. An empty sFileName matches the very
                ' first process, because InStr returns 1 for an empty search string.
                If InStr(LCase(uProcess32.szexeFile), LCase(sFileName)) > 0 Then

                    ' die gesuchte Datei läuft
                    IsEXERunning = -1
                    Exit Do
                Else
                    ' ProcessNext is called only on a miss, so after a hit uProcess32 still
                    ' describes the matching process.
                    lRetVal = ProcessNext(hSnapshot, uProcess32)
                End If
            Loop
            ' Exit Do leaves the loop before this line, so the snapshot handle is released on the
            ' found path and the not-found path alike.
            Call CloseHandle2(hSnapshot)

        End If

    End Function
    ''' <summary>
    ''' Loads P_SortAuswStr from the first line of psort.txt, untrimmed. A missing file keeps the
    ''' current value, and an empty file sets it to Nothing.
    ''' </summary>
    Public Sub Load_PSort_Conf()
        Try
            Dim actpfad_filename_str As String
            Dim actzeile As String
            If Mid(actpfad, Len(actpfad), 1) <> "\" Then actpfad_filename_str = actpfad & "\psort.txt" Else actpfad_filename_str = actpfad & "psort.txt"
            Dim meinTextReader As System.IO.StreamReader = System.IO.File.OpenText(actpfad_filename_str)
            actzeile = meinTextReader.ReadLine
            ' Main sets P_SortAuswStr to "" at startup but does not call this Sub, so the value
            ' from psort.txt replaces that "" only when this routine is run.
            P_SortAuswStr = actzeile
            meinTextReader.Close()
        Catch fileNotFoundException As System.IO.FileNotFoundException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler / Funktion Load_PSort_Conf")
        End Try
    End Sub
    ''' <summary>
    ''' Pads the decimal text of Number with zeros on the left up to nLen characters: SetKey(42, 5)
    ''' = "00042". Text that already has nLen characters or more comes back unchanged:
    ''' SetKey(123456, 4) = "123456". For a negative number the zeros go before the sign: SetKey(-5,
    ''' 4) = "00-5".
    ''' </summary>
    Public Function SetKey(ByVal Number As Long, ByVal nLen As Integer) As String
        'Zahl bis nLen mit '0' auffüllen und als string ausgeben
        On Error Resume Next

        ' CStr of a Long gives plain digits, with a leading minus for a negative number and no
        ' group separators. The length counted below is therefore the digit count plus one for a
        ' sign: CStr(-5) has length 2.
        SetKey = CStr(Number)

        ' With nLen at 0 or below the loop body never runs and the bare digits come back. Each
        ' pass adds one zero in front, so SetKey(7, 3) goes from 7 to 07 to 007.
        While Len(SetKey) < nLen
            SetKey = "0" & SetKey
        End While

    End Function

    ''' <summary>
    ''' SetHourGlass and ResetMouse form a pair. The wait cursor stays on that form until ResetMouse
    ''' runs, so a caller that can throw needs the reset in a Finally.
    ''' </summary>
    Public Sub SetHourGlass(ByVal f As System.Windows.Forms.Form)
        ' Child controls that keep their default cursor show the form's cursor too, so the wait
        ' cursor appears over the whole form.
        f.Cursor = System.Windows.Forms.Cursors.WaitCursor
    End Sub
    Public Sub ResetMouse(ByVal f As System.Windows.Forms.Form)
        ' ResetMouse sets Cursors.Default rather than the cursor the form had before, so a form
        ' that used another cursor loses it once the pair has run.
        f.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Startup order: fill the lookup tables, set the program folder, read datenpfad.txt and
    ''' usb_stick.txt, check wartung.txt, read the single-instance flag, then run the main window.
    ''' An exception before Run shows one message box and ends Main without opening a window.
    ''' </summary>
    Sub Main()
        ' The Process object is created before the Try so it is ready for the maintenance branch;
        ' when that branch is not taken, it is never started.
        Dim Process_Check As New System.Diagnostics.Process
        Try
            ' This country table fills all 54 slots of DPDTextDaten, 0 to 53; MAX_DPD_TEXT (53) is
            ' the last index, not the count. The codes are not unique. iso_code "380" with
            ' DPD_Code "39" appears in rows 18 and 30, "891" with "81" in 5 and 53, "756" with
            ' "41" in 12 and 33, and "250" with "33" in 11 and 24. DPD_Code "60" appears in 2 and
            ' 44, and iso_code "000" in 2 and 15. A lookup by one of these codes alone returns
            ' whichever matching row the search reaches first.
            DPDTextDaten(0).Land = "Albanien"
            DPDTextDaten(0).ISO_Land = "AL"
            DPDTextDaten(0).iso_code = "008"
            DPDTextDaten(0).DPD_Land = "AL"
            DPDTextDaten(0).DPD_Code = "55"
            DPDTextDaten(0).Land_Französisch = "Albanie"
            DPDTextDaten(0).Land_Englisch = "Albania"
            DPDTextDaten(1).Land = "Andorra"
            DPDTextDaten(1).ISO_Land = "AD"
            DPDTextDaten(1).iso_code = "020"
            DPDTextDaten(1).DPD_Land = "AD"
            DPDTextDaten(1).DPD_Code = "76"
            DPDTextDaten(1).Land_Französisch = "Andorre"
            DPDTextDaten(1).Land_Englisch = "Andorra"
            DPDTextDaten(2).Land = "Baltikum"
            DPDTextDaten(2).ISO_Land = "BAL"
            DPDTextDaten(2).iso_code = "000"
            DPDTextDaten(2).DPD_Land = "BAL"
            DPDTextDaten(2).DPD_Code = "60"
            DPDTextDaten(2).Land_Französisch = "Les pays baltes"
            DPDTextDaten(2).Land_Englisch = "Baltic States"
            ' DPD_Land is not the ISO code in every row: here it is B against ISO_Land BE, and
            ' Frankreich (F) and Finnland (FIN) differ in the same way, so the two fields cannot
            ' stand in for each other in a lookup.
            DPDTextDaten(3).Land = "Belgien"
            DPDTextDaten(3).ISO_Land = "BE"
            DPDTextDaten(3).iso_code = "056"
            DPDTextDaten(3).DPD_Land = "B"
            DPDTextDaten(3).DPD_Code = "32"
            DPDTextDaten(3).Land_Französisch = "Belgique"
            DPDTextDaten(3).Land_Englisch = "Belgium"
            DPDTextDaten(4).Land = "Bosnien-Herzegowina"
            DPDTextDaten(4).ISO_Land = "BA"
            DPDTextDaten(4).iso_code = "070"
            DPDTextDaten(4).DPD_Land = "BIH"
            DPDTextDaten(4).DPD_Code = "87"
            DPDTextDaten(4).Land_Französisch = "Bosnie-Herzégovine"
            DPDTextDaten(4).Land_Englisch = "Bosnia-Herzegovina"
            DPDTextDaten(5).Land = "Serbien"
            DPDTextDaten(5).ISO_Land = "RS"
            DPDTextDaten(5).iso_code = "891"
            DPDTextDaten(5).DPD_Land = "RS"
            DPDTextDaten(5).DPD_Code = "81"
            DPDTextDaten(5).Land_Französisch = "Serbie"
            DPDTextDaten(5).Land_Englisch = "Serbia"
            DPDTextDaten(6).Land = "Bulgarien"
            DPDTextDaten(6).ISO_Land = "BG"
            DPDTextDaten(6).iso_code = "100"
            DPDTextDaten(6).DPD_Land = "BG"
            DPDTextDaten(6).DPD_Code = "59"
            DPDTextDaten(6).Land_Französisch = "Bulgarie"
            DPDTextDaten(6).Land_Englisch = "Bulgaria"
            DPDTextDaten(7).Land = "Dänemark"
            DPDTextDaten(7).ISO_Land = "DK"
            DPDTextDaten(7).iso_code = "208"
            DPDTextDaten(7).DPD_Land = "DK"
            DPDTextDaten(7).DPD_Code = "45"
            DPDTextDaten(7).Land_Französisch = "Danemark"
            DPDTextDaten(7).Land_Englisch = "Denmark"
            DPDTextDaten(8).Land = "Deutschland"
            DPDTextDaten(8).ISO_Land = "DE"
            DPDTextDaten(8).iso_code = "276"
            DPDTextDaten(8).DPD_Land = "D"
            DPDTextDaten(8).DPD_Code = "49"
            DPDTextDaten(8).Land_Französisch = "Allemagne"
            DPDTextDaten(8).Land_Englisch = "Germany"
            DPDTextDaten(9).Land = "Estland"
            DPDTextDaten(9).ISO_Land = "EE"
            DPDTextDaten(9).iso_code = "233"
            DPDTextDaten(9).DPD_Land = "EE"
            DPDTextDaten(9).DPD_Code = "72"
            DPDTextDaten(9).Land_Französisch = "Estonie"
            DPDTextDaten(9).Land_Englisch = "Estonia"
            DPDTextDaten(10).Land = "Finnland"
            DPDTextDaten(10).ISO_Land = "FI"
            DPDTextDaten(10).iso_code = "246"
            DPDTextDaten(10).DPD_Land = "FIN"
            DPDTextDaten(10).DPD_Code = "58"
            DPDTextDaten(10).Land_Französisch = "Finlande"
            DPDTextDaten(10).Land_Englisch = "Finland"
            DPDTextDaten(11).Land = "Frankreich"
            DPDTextDaten(11).ISO_Land = "FR"
            DPDTextDaten(11).iso_code = "250"
            DPDTextDaten(11).DPD_Land = "F"
            DPDTextDaten(11).DPD_Code = "33"
            DPDTextDaten(11).Land_Französisch = "France"
            DPDTextDaten(11).Land_Englisch = "France"
            DPDTextDaten(12).Land = "Fürstentum Liechtenstein"
            DPDTextDaten(12).ISO_Land = "LI"
            DPDTextDaten(12).iso_code = "756"
            DPDTextDaten(12).DPD_Land = "FL"
            DPDTextDaten(12).DPD_Code = "41"
            DPDTextDaten(12).Land_Französisch = "Lichtenstein"
            DPDTextDaten(12).Land_Englisch = "Lichtenstein"
            DPDTextDaten(13).Land = "Griechenland"
            DPDTextDaten(13).ISO_Land = "GR"
            DPDTextDaten(13).iso_code = "300"
            DPDTextDaten(13).DPD_Land = "GR"
            DPDTextDaten(13).DPD_Code = "30"
            DPDTextDaten(13).Land_Französisch = "Grèce"
            DPDTextDaten(13).Land_Englisch = "Greece"
            DPDTextDaten(14).Land = "Großbritanien/Schottische Inseln"
            DPDTextDaten(14).ISO_Land = "GB"
            DPDTextDaten(14).iso_code = "826"
            DPDTextDaten(14).DPD_Land = "GB"
            DPDTextDaten(14).DPD_Code = "44"
            DPDTextDaten(14).Land_Französisch = "Grande-Bretagne & l'Écosse"
            DPDTextDaten(14).Land_Englisch = "Great Britain/Scottish Island"
            ' This row has DPD_Land GUS, while row 43 for Russland has DPD_Land RUS, which equals
            ' this row's ISO_Land. A search for RUS in ISO_Land therefore finds this row, and the
            ' same search in DPD_Land finds row 43.
            DPDTextDaten(15).Land = "GUS/CIS"
            DPDTextDaten(15).ISO_Land = "RUS"
            DPDTextDaten(15).iso_code = "000"
            DPDTextDaten(15).DPD_Land = "GUS"
            DPDTextDaten(15).DPD_Code = "77"
            DPDTextDaten(15).Land_Französisch = "GUS/CIS"
            DPDTextDaten(15).Land_Englisch = "GUS/CIS"
            DPDTextDaten(16).Land = "Irland"
            DPDTextDaten(16).ISO_Land = "IE"
            DPDTextDaten(16).iso_code = "372"
            DPDTextDaten(16).DPD_Land = "IRL"
            DPDTextDaten(16).DPD_Code = "53"
            DPDTextDaten(16).Land_Französisch = "Irlande"
            DPDTextDaten(16).Land_Englisch = "Ireland"
            DPDTextDaten(17).Land = "Island"
            DPDTextDaten(17).ISO_Land = "IS"
            DPDTextDaten(17).iso_code = "352"
            DPDTextDaten(17).DPD_Land = "IS"
            DPDTextDaten(17).DPD_Code = "54"
            DPDTextDaten(17).Land_Französisch = "Islande"
            DPDTextDaten(17).Land_Englisch = "Iceland"
            ' This row and row 30 both have ISO_Land IT and DPD_Land I. A search by either value
            ' from index 0 upward reaches this row first and returns Land Rep. San Marino instead
            ' of the Italy row.
            DPDTextDaten(18).Land = "Rep. San Marino"
            DPDTextDaten(18).ISO_Land = "IT"
            DPDTextDaten(18).iso_code = "380"
            DPDTextDaten(18).DPD_Land = "I"
            DPDTextDaten(18).DPD_Code = "39"
            DPDTextDaten(18).Land_Französisch = "San Marino"
            DPDTextDaten(18).Land_Englisch = "San Marino"
            DPDTextDaten(19).Land = "Kroatien"
            DPDTextDaten(19).ISO_Land = "HR"
            DPDTextDaten(19).iso_code = "191"
            DPDTextDaten(19).DPD_Land = "HR"
            DPDTextDaten(19).DPD_Code = "85"
            DPDTextDaten(19).Land_Französisch = "Croatie"
            DPDTextDaten(19).Land_Englisch = "Croatia"
            DPDTextDaten(20).Land = "Lettland"
            DPDTextDaten(20).ISO_Land = "LV"
            DPDTextDaten(20).iso_code = "428"
            DPDTextDaten(20).DPD_Land = "LV"
            DPDTextDaten(20).DPD_Code = "71"
            DPDTextDaten(20).Land_Französisch = "Lettonie"
            DPDTextDaten(20).Land_Englisch = "Latvia"
            DPDTextDaten(21).Land = "Litauen"
            DPDTextDaten(21).ISO_Land = "LT"
            DPDTextDaten(21).iso_code = "440"
            DPDTextDaten(21).DPD_Land = "LT"
            DPDTextDaten(21).DPD_Code = "70"
            DPDTextDaten(21).Land_Französisch = "Lituanie"
            DPDTextDaten(21).Land_Englisch = "Lithuania"
            DPDTextDaten(22).Land = "Luxemburg"
            DPDTextDaten(22).ISO_Land = "LU"
            DPDTextDaten(22).iso_code = "442"
            DPDTextDaten(22).DPD_Land = "L"
            DPDTextDaten(22).DPD_Code = "52"
            DPDTextDaten(22).Land_Französisch = "Luxembourg"
            DPDTextDaten(22).Land_Englisch = "Luxembourg"
            DPDTextDaten(23).Land = "Mazedonien"
            DPDTextDaten(23).ISO_Land = "MK"
            DPDTextDaten(23).iso_code = "807"
            DPDTextDaten(23).DPD_Land = "MK"
            DPDTextDaten(23).DPD_Code = "89"
            DPDTextDaten(23).Land_Französisch = "Macédoine"
            DPDTextDaten(23).Land_Englisch = "Macedonia"
            DPDTextDaten(24).Land = "Monaco"
            DPDTextDaten(24).ISO_Land = "MC"
            DPDTextDaten(24).iso_code = "250"
            DPDTextDaten(24).DPD_Land = "MC"
            DPDTextDaten(24).DPD_Code = "33"
            DPDTextDaten(24).Land_Französisch = "Monaco"
            DPDTextDaten(24).Land_Englisch = "Monaco"
            DPDTextDaten(25).Land = "Holland"
            DPDTextDaten(25).ISO_Land = "NL"
            DPDTextDaten(25).iso_code = "528"
            DPDTextDaten(25).DPD_Land = "NL"
            DPDTextDaten(25).DPD_Code = "31"
            DPDTextDaten(25).Land_Französisch = "Pays Bas"
            DPDTextDaten(25).Land_Englisch = "Netherlands"
            DPDTextDaten(26).Land = "Norwegen"
            DPDTextDaten(26).ISO_Land = "NO"
            DPDTextDaten(26).iso_code = "578"
            DPDTextDaten(26).DPD_Land = "N"
            DPDTextDaten(26).DPD_Code = "47"
            DPDTextDaten(26).Land_Französisch = "Norvège"
            DPDTextDaten(26).Land_Englisch = "Norway"
            DPDTextDaten(27).Land = "Österreich"
            DPDTextDaten(27).ISO_Land = "AT"
            DPDTextDaten(27).iso_code = "040"
            DPDTextDaten(27).DPD_Land = "A"
            DPDTextDaten(27).DPD_Code = "43"
            DPDTextDaten(27).Land_Französisch = "Autriche"
            DPDTextDaten(27).Land_Englisch = "Austria"
            DPDTextDaten(28).Land = "Polen"
            DPDTextDaten(28).ISO_Land = "PL"
            DPDTextDaten(28).iso_code = "616"
            DPDTextDaten(28).DPD_Land = "PL"
            DPDTextDaten(28).DPD_Code = "48"
            DPDTextDaten(28).Land_Französisch = "Pologne"
            DPDTextDaten(28).Land_Englisch = "Poland"
            DPDTextDaten(29).Land = "Portugal"
            DPDTextDaten(29).ISO_Land = "PT"
            DPDTextDaten(29).iso_code = "620"
            DPDTextDaten(29).DPD_Land = "P"
            DPDTextDaten(29).DPD_Code = "51"
            DPDTextDaten(29).Land_Französisch = "Portugal"
            DPDTextDaten(29).Land_Englisch = "Portugal"
            DPDTextDaten(30).Land = "Italien/Rep. San Marino"
            DPDTextDaten(30).ISO_Land = "IT"
            DPDTextDaten(30).iso_code = "380"
            DPDTextDaten(30).DPD_Land = "I"
            DPDTextDaten(30).DPD_Code = "39"
            DPDTextDaten(30).Land_Französisch = "Italie/San Marino"
            DPDTextDaten(30).Land_Englisch = "Italy/San Marino"
            DPDTextDaten(31).Land = "Rumänien"
            DPDTextDaten(31).ISO_Land = "RO"
            DPDTextDaten(31).iso_code = "642"
            DPDTextDaten(31).DPD_Land = "RO"
            DPDTextDaten(31).DPD_Code = "40"
            DPDTextDaten(31).Land_Französisch = "Roumanie"
            DPDTextDaten(31).Land_Englisch = "Romania"
            DPDTextDaten(32).Land = "Schweden"
            DPDTextDaten(32).ISO_Land = "SE"
            DPDTextDaten(32).iso_code = "752"
            DPDTextDaten(32).DPD_Land = "S"
            DPDTextDaten(32).DPD_Code = "46"
            DPDTextDaten(32).Land_Französisch = "Suède"
            DPDTextDaten(32).Land_Englisch = "Sweden"
            DPDTextDaten(33).Land = "Schweiz"
            DPDTextDaten(33).ISO_Land = "CH"
            DPDTextDaten(33).iso_code = "756"
            DPDTextDaten(33).DPD_Land = "CH"
            DPDTextDaten(33).DPD_Code = "41"
            DPDTextDaten(33).Land_Französisch = "Suisse"
            DPDTextDaten(33).Land_Englisch = "Switzerland"
            DPDTextDaten(34).Land = "Slowakische Republik"
            DPDTextDaten(34).ISO_Land = "SK"
            DPDTextDaten(34).iso_code = "703"
            DPDTextDaten(34).DPD_Land = "SK"
            DPDTextDaten(34).DPD_Code = "21"
            DPDTextDaten(34).Land_Französisch = "Slovaquie"
            DPDTextDaten(34).Land_Englisch = "Slovakian Republik"
            DPDTextDaten(35).Land = "Slowenien"
            DPDTextDaten(35).ISO_Land = "SI"
            DPDTextDaten(35).iso_code = "705"
            DPDTextDaten(35).DPD_Land = "SLO"
            DPDTextDaten(35).DPD_Code = "86"
            DPDTextDaten(35).Land_Französisch = "Slovénie"
            DPDTextDaten(35).Land_Englisch = "Slovenia"
            DPDTextDaten(36).Land = "Spanien/Kanaren/Balearen"
            DPDTextDaten(36).ISO_Land = "ES"
            DPDTextDaten(36).iso_code = "724"
            DPDTextDaten(36).DPD_Land = "E"
            DPDTextDaten(36).DPD_Code = "34"
            DPDTextDaten(36).Land_Französisch = "Espagne/Canaries/Baléares"
            DPDTextDaten(36).Land_Englisch = "Spain/Canaries/Balearic Islands"
            DPDTextDaten(37).Land = "Tschechische Republik"
            DPDTextDaten(37).ISO_Land = "CZ"
            DPDTextDaten(37).iso_code = "203"
            DPDTextDaten(37).DPD_Land = "CZ"
            DPDTextDaten(37).DPD_Code = "20"
            DPDTextDaten(37).Land_Französisch = "République tchèque"
            DPDTextDaten(37).Land_Englisch = "Czech Republik"
            DPDTextDaten(38).Land = "Türkei"
            DPDTextDaten(38).ISO_Land = "TR"
            DPDTextDaten(38).iso_code = "792"
            DPDTextDaten(38).DPD_Land = "TR"
            DPDTextDaten(38).DPD_Code = "90"
            DPDTextDaten(38).Land_Französisch = "Turquie"
            DPDTextDaten(38).Land_Englisch = "Turkey"
            DPDTextDaten(39).Land = "Tunesien"
            DPDTextDaten(39).ISO_Land = "TN"
            DPDTextDaten(39).iso_code = "788"
            DPDTextDaten(39).DPD_Land = "TN"
            DPDTextDaten(39).DPD_Code = "16"
            DPDTextDaten(39).Land_Französisch = "Tunisie"
            DPDTextDaten(39).Land_Englisch = "Tunisia"
            DPDTextDaten(40).Land = "Ungarn"
            DPDTextDaten(40).ISO_Land = "HU"
            DPDTextDaten(40).iso_code = "348"
            DPDTextDaten(40).DPD_Land = "H"
            DPDTextDaten(40).DPD_Code = "36"
            DPDTextDaten(40).Land_Französisch = "Hongrie"
            DPDTextDaten(40).Land_Englisch = "Hungary"
            DPDTextDaten(41).Land = "Färöer Inseln"
            DPDTextDaten(41).ISO_Land = "FO"
            DPDTextDaten(41).iso_code = "234"
            DPDTextDaten(41).DPD_Land = "FO"
            DPDTextDaten(41).DPD_Code = "68"
            DPDTextDaten(41).Land_Französisch = "Les îles Féroé"
            DPDTextDaten(41).Land_Englisch = "Faeroe Islands"
            DPDTextDaten(42).Land = "Grönland"
            DPDTextDaten(42).ISO_Land = "GL"
            DPDTextDaten(42).iso_code = "304"
            DPDTextDaten(42).DPD_Land = "GL"
            DPDTextDaten(42).DPD_Code = "69"
            DPDTextDaten(42).Land_Französisch = "Groenland"
            DPDTextDaten(42).Land_Englisch = "Greenland"
            DPDTextDaten(43).Land = "Russland"
            DPDTextDaten(43).ISO_Land = "RU"
            DPDTextDaten(43).iso_code = "643"
            DPDTextDaten(43).DPD_Land = "RUS"
            DPDTextDaten(43).DPD_Code = "75"
            DPDTextDaten(43).Land_Französisch = "La Russie"
            DPDTextDaten(43).Land_Englisch = "Russia"
            DPDTextDaten(44).Land = "Oman"
            DPDTextDaten(44).ISO_Land = "OM"
            DPDTextDaten(44).iso_code = "512"
            DPDTextDaten(44).DPD_Land = "OM"
            DPDTextDaten(44).DPD_Code = "60"
            DPDTextDaten(44).Land_Französisch = "Oman"
            DPDTextDaten(44).Land_Englisch = "Oman"
            DPDTextDaten(45).Land = "Kuwait"
            DPDTextDaten(45).ISO_Land = "KW"
            DPDTextDaten(45).iso_code = "414"
            DPDTextDaten(45).DPD_Land = "KWT"
            DPDTextDaten(45).DPD_Code = "61"
            DPDTextDaten(45).Land_Französisch = "Le Koweit"
            DPDTextDaten(45).Land_Englisch = "Kuwait"
            DPDTextDaten(46).Land = "Vereinigte Arabische Emirate"
            DPDTextDaten(46).ISO_Land = "AE"
            DPDTextDaten(46).iso_code = "784"
            DPDTextDaten(46).DPD_Land = "UAE"
            DPDTextDaten(46).DPD_Code = "62"
            DPDTextDaten(46).Land_Französisch = "VAE"
            DPDTextDaten(46).Land_Englisch = "United Arab. Emirates"
            DPDTextDaten(47).Land = "Saudi Arabien"
            DPDTextDaten(47).ISO_Land = "SA"
            DPDTextDaten(47).iso_code = "682"
            DPDTextDaten(47).DPD_Land = "KSA"
            DPDTextDaten(47).DPD_Code = "63"
            DPDTextDaten(47).Land_Französisch = "L'Arabie Saoudite"
            DPDTextDaten(47).Land_Englisch = "Saudi Arabia"
            DPDTextDaten(48).Land = "Bahrain"
            DPDTextDaten(48).ISO_Land = "BH"
            DPDTextDaten(48).iso_code = "048"
            DPDTextDaten(48).DPD_Land = "BRN"
            DPDTextDaten(48).DPD_Code = "64"
            DPDTextDaten(48).Land_Französisch = "Le Bahrein"
            DPDTextDaten(48).Land_Englisch = "Bahrain"
            DPDTextDaten(49).Land = "Katar"
            DPDTextDaten(49).ISO_Land = "QA"
            DPDTextDaten(49).iso_code = "634"
            DPDTextDaten(49).DPD_Land = "Q"
            DPDTextDaten(49).DPD_Code = "65"
            DPDTextDaten(49).Land_Französisch = "Qatar"
            DPDTextDaten(49).Land_Englisch = "Qatar"
            DPDTextDaten(50).Land = "Kasachstan"
            DPDTextDaten(50).ISO_Land = "KZ"
            DPDTextDaten(50).iso_code = "398"
            DPDTextDaten(50).DPD_Land = "KZ"
            DPDTextDaten(50).DPD_Code = "78"
            DPDTextDaten(50).Land_Französisch = "Kazakhstan"
            DPDTextDaten(50).Land_Englisch = "Kazakhstan"
            DPDTextDaten(51).Land = "Aserbaidschan"
            DPDTextDaten(51).ISO_Land = "AZ"
            DPDTextDaten(51).iso_code = "031"
            DPDTextDaten(51).DPD_Land = "AZ"
            DPDTextDaten(51).DPD_Code = "79"
            DPDTextDaten(51).Land_Französisch = "Aserbaidschan"
            DPDTextDaten(51).Land_Englisch = "Azerbaijan"
            DPDTextDaten(52).Land = "Mexiko"
            DPDTextDaten(52).ISO_Land = "MX"
            DPDTextDaten(52).iso_code = "484"
            DPDTextDaten(52).DPD_Land = "MEX"
            DPDTextDaten(52).DPD_Code = "67"
            DPDTextDaten(52).Land_Französisch = "Le Mexique"
            DPDTextDaten(52).Land_Englisch = "Mexico"
            DPDTextDaten(53).Land = "Montenegro"
            DPDTextDaten(53).ISO_Land = "ME"
            DPDTextDaten(53).iso_code = "891"
            DPDTextDaten(53).DPD_Land = "ME"
            DPDTextDaten(53).DPD_Code = "81"
            DPDTextDaten(53).Land_Französisch = "Montenegro"
            DPDTextDaten(53).Land_Englisch = "Montenegro"

            Dim Indexschleife As Integer
            ' The loop bound act_v_nummer (100) equals the upper bound of WeltuhrDaten(100).
            ' Raising the constant without enlarging the array would index past the end. After the
            ' clearing, only entry 0 gets a city.
            For Indexschleife = 0 To act_v_nummer
                WeltuhrDaten(Indexschleife).Stadt = ""
                WeltuhrDaten(Indexschleife).Zeitunterschied_Stunden = ""
            Next

            WeltuhrDaten(0).Stadt = "New York"
            ' The hour difference is stored as text, so whoever computes a time from it has to
            ' convert it to a number first.
            WeltuhrDaten(0).Zeitunterschied_Stunden = "-6"

            ' Months are zero-based, with January at 0. Month(date) runs from 1 to 12, so 1 must
            ' be subtracted before indexing. Slot 12 of monat_name stays Nothing.
            monat_name(0) = "Januar"
            monat_name(1) = "Februar"
            monat_name(2) = "März"
            monat_name(3) = "April"
            monat_name(4) = "Mai"
            monat_name(5) = "Juni"
            monat_name(6) = "Juli"
            monat_name(7) = "August"
            monat_name(8) = "September"
            monat_name(9) = "Oktober"
            monat_name(10) = "November"
            monat_name(11) = "Dezember"

            ' Weekdays run from Monday = 1 to Sunday = 7, and slot 0 is blank. .NET DayOfWeek
            ' numbers Sunday as 0, so Sunday must be mapped to 7 before indexing, or the lookup
            ' returns "".
            Wochentag_v(0) = ""
            Wochentag_v(1) = "Montag"
            Wochentag_v(2) = "Dienstag"
            Wochentag_v(3) = "Mittwoch"
            Wochentag_v(4) = "Donnerstag"
            Wochentag_v(5) = "Freitag"
            Wochentag_v(6) = "Samstag"
            Wochentag_v(7) = "Sonntag"

            ' The default home country DE is the ISO_Land of row 8, Deutschland, not its DPD_Land
            ' D, so code that looks it up in DPDTextDaten has to search the ISO_Land field.
            Mandant_Heimatland_Ldkz = "DE"

            ActAuswOption = 0
            P_SortAuswStr = ""
            ' Assigning True to an Integer stores -1.
            Blanko_Option_Flag = True
            fk_zaehler = 0
            belsaro_automatisch_flag = 0
            quatanex_ändern_flagge = 0
            ' actpfad must be set before the Check_ calls below, because each of them builds its
            ' file path from it. datenpfad defaults to the program folder, so a missing
            ' datenpfad.txt still leaves a usable value.
            actpfad = System.IO.Path.GetDirectoryName(
            System.Reflection.Assembly.GetExecutingAssembly().Location)
            datenpfad = actpfad
            ' Neither this call nor the next reports a missing file, because both swallow
            ' FileNotFoundException. Startup then goes on with datenpfad still equal to actpfad
            ' and usb_stick_flag at 0.
            Check_Datenpfad()
            Check_USB_Stick()

            Dim Wartungs_Filename As String
            ' Any non-empty result enters the branch below, even one naming a file that does not
            ' exist. In that case Start throws, the Catch at the end of Main shows the message,
            ' and Main returns without running the window.
            Wartungs_Filename = Check_Wartungsflagge()

            ' End stops the process at once, so no window opens and nothing after this runs. The
            ' process started just before keeps running on its own.
            If Len(Wartungs_Filename) > 0 Then
                Process_Check.StartInfo.FileName = Wartungs_Filename
                Process_Check.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                ' Unix_Öffner has to run before Start because it rewrites FileName and Arguments
                ' in this same StartInfo; on Windows it leaves both unchanged.
                Unix_Öffner(Process_Check.StartInfo)
                Process_Check.Start()
                End
            End If

            ' The maintenance check runs first, so a wartung.txt naming a program ends the process
            ' even when another copy is already running and the single-instance check would have
            ' stopped this one.
            Load_Programm_Gestartet_Flagge()

            ' This compares the Integer flag with -1. Only the -1 set by
            ' Load_Programm_Gestartet_Flagge turns the check on. With the default 0, any number of
            ' copies may start.
            If Programm_Gestartet_Flagge = True Then
                ' GetProcessesByName counts every process on the machine with this executable's
                ' name, the current one included, so a count above 1 means another copy is listed.
                ' A copy that hangs but is still listed also blocks the start, which is why the
                ' message asks the user to end it first.
                If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
                    ' Instanz wurdde gefunden
                    MsgBox("Das Programm ist auf diesem Computer " & "schon gestart oder befindet sich noch im Task-Manager, bitte zuerst das Programm beenden oder aus dem Task-Manager entfernen bevor es neu gestartet werden darf!", MsgBoxStyle.Information)
                    End
                End If
            End If

            ' Wird nur eine Instanz gestartet, ruft dann Form1 logischerweise auch nur einmal auf
            Application.Run(DPD_WebForm)
            ' Application.Run above blocks until the main window closes, so this assignment takes
            ' effect only after the message loop has ended.
            WebForm = DPD_WebForm


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Funktion (Main / Startup)")
        End Try
    End Sub

    ''' <summary>
    ''' Removes every semicolon anywhere in the text, then at most one straight double quote (code
    ''' 34) at the start and one at the end, then trims blanks. The end-quote test runs before Trim,
    ''' so a closing quote followed by a blank stays: the input ;"abc" with a trailing space becomes
    ''' abc". Typographic quotes are not removed. On an exception the input comes back unchanged.
    ''' </summary>
    Public Function CheckAnführungszeichen(ByVal TextStr As String) As String ' ;”...zzzzz” wird zu ...zzzzz
        CheckAnführungszeichen = TextStr ' Semikolon Anführungszeichen und Leerzeichen entfernen
        Try
            Dim index As Integer
            Dim EingabeStr As String
            Dim AusgabeStr As String
            EingabeStr = TextStr
            AusgabeStr = ""
            ' Every character except the semicolon is copied, so ;a;b; becomes ab, and text made
            ' only of semicolons ends up empty and returns at the next test. An empty or Nothing
            ' input skips the loop, because Len gives 0.
            For index = 1 To Len(EingabeStr)
                If Mid(EingabeStr, index, 1) <> ";" Then AusgabeStr = AusgabeStr & Mid(EingabeStr, index, 1)
            Next index
            EingabeStr = AusgabeStr
            If Len(EingabeStr) = 0 Then
                CheckAnführungszeichen = EingabeStr : Exit Function
            End If
            ' Asc needs at least one character, and the length check just above makes sure there
            ' is one.
            If Asc(Mid(EingabeStr, 1, 1)) = 34 Then
                ' A lone quote leaves an empty string, which the next length check returns as it
                ' is.
                If Len(EingabeStr) >= 2 Then AusgabeStr = Mid(EingabeStr, 2, Len(EingabeStr) - 1) Else AusgabeStr = ""
            Else
                AusgabeStr = EingabeStr
            End If
            EingabeStr = AusgabeStr
            If Len(EingabeStr) = 0 Then
                CheckAnführungszeichen = EingabeStr : Exit Function
            End If
            ' The last character is tested before any trimming, so a trailing blank hides a
            ' closing quote from this test.
            If Asc(Mid(EingabeStr, Len(EingabeStr), 1)) = 34 Then
                ' Mid from position 1 with length Len - 1 drops only the final character, so abc
                ' followed by a quote, four characters in all, keeps abc.
                If Len(EingabeStr) >= 2 Then AusgabeStr = Mid(EingabeStr, 1, Len(EingabeStr) - 1) Else AusgabeStr = ""
            Else
                AusgabeStr = EingabeStr
            End If
            ' Trim runs last, so blanks inside the removed quotes go too: a quoted "  x  " comes
            ' back as x.
            CheckAnführungszeichen = Trim(AusgabeStr)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Funktion CheckAnführungszeichen")
        End Try
    End Function
    ''' <summary>
    ''' Returns a new GUID as 36 lowercase characters: hex digits in groups of 8-4-4-4-12, joined by
    ''' hyphens, with no braces. On an error ShowError reports it and "" is returned.
    ''' </summary>
    Public Function CreateOID() As String
        On Error GoTo err
        CreateOID = ""

        Dim obj As System.Guid
        Dim strText As String

        ' ToString without a format argument uses the D format, which produces the hyphenated,
        ' brace-free layout of 36 characters; each call asks NewGuid for a fresh random value.
        obj = System.Guid.NewGuid()
        strText = obj.ToString()

        CreateOID = strText

exit_err:
        Exit Function
err:
        ' ShowError has to run first, while Err still describes the failure. The MsgBox that
        ' follows only names the function, and Resume exit_err then clears Err and leaves with the
        ' "" set at the top.
        Call ShowError()
        MsgBox("Funktion CreateOID", MsgBoxStyle.Information)

        Resume exit_err

    End Function
    ''' <summary>
    ''' Returns the text after the last dot, without the dot: "a.b.txt" gives "txt", and a name
    ''' without a dot gives "". The whole string is searched, so "C:\x.y\file" gives "y\file".
    ''' </summary>
    Public Function DateinameKennung(ByVal Dateiname As String) As String
        Dim Posi As Integer
        DateinameKennung = ""
        ' For a.b.txt Rinstr reports the last dot at 4, and Right takes 7 - 4 = 3 characters,
        ' giving txt. A name ending in a dot, such as a., gives Right a count of 0 and returns "".
        Posi = Rinstr(Dateiname, ".")
        If Posi <> 0 Then DateinameKennung = Right$(Dateiname, Len(Dateiname) - Posi)

    End Function
    ''' <summary>
    ''' Returns the part after the last backslash: "C:\dir\a.txt" gives "a.txt". Only the backslash
    ''' counts as a separator, so a name written with forward slashes comes back whole.
    ''' </summary>
    Public Function Dateiname(ByVal vollständig As String) As String
        Dim Posi As Integer
        ' For C:\dir\a.txt the last backslash is at 7, and Mid from 8 returns a.txt. A path ending
        ' in a backslash returns "", since Mid with a start past the end gives an empty string.
        Posi = Rinstr(vollständig, "\")
        If Posi <> 0 Then
            Dateiname = Mid$(vollständig, Posi + 1)
        Else
            Dateiname = vollständig
        End If
    End Function
    ''' <summary>
    ''' Drops the last dot and everything after it, keeping any path: "C:\dir\a.b.txt" gives
    ''' "C:\dir\a.b". Without a dot the input comes back unchanged.
    ''' </summary>
    Public Function NameOhneKennung(ByVal Dateiname As String) As String
        Dim Posi As Integer
        ' For C:\dir\a.b.txt the last dot is at 11, so Left keeps 10 characters, C:\dir\a.b. A dot
        ' in a folder name counts as well: C:\x.y\file comes back as C:\x.
        Posi = Rinstr(Dateiname, ".")

        If Posi <> 0 Then
            NameOhneKennung = Left$(Dateiname, Posi - 1)
        Else
            NameOhneKennung = Dateiname
        End If
    End Function
    ''' <summary>
    ''' Returns everything up to and including the last separator of the platform, a backslash on
    ''' Windows: "C:\dir\a.txt" gives "C:\dir\", and under Mono on Linux "/dir/a.txt" gives "/dir/".
    ''' Without one it returns "".
    ''' </summary>
    Public Function Pfad(ByVal Dateiname As String) As String
        Dim Posi As Integer
        Pfad = ""
        ' The Char is widened to a one-character String for Rinstr. On Windows only the backslash
        ' is the separator here, so C:/dir/a.txt, written with forward slashes, returns "".
        Posi = Rinstr(Dateiname, System.IO.Path.DirectorySeparatorChar)
        If Posi <> 0 Then
            Pfad = Left$(Dateiname, Posi)
        End If
    End Function
    ''' <summary>
    ''' Returns the 1-based position of the last occurrence of suche in zeichenk. Returns 0 when
    ''' there is no match or when suche is longer than zeichenk. Example: Rinstr("a\b\c.txt", "\") =
    ''' 4. An empty suche matches at Len(zeichenk) + 1, because Mid returns "" there, so
    ''' Rinstr("abc", "") = 4.
    ''' </summary>
    Public Function Rinstr(ByVal zeichenk As String, ByVal suche As String) As Integer
        On Error GoTo err_rinstr
        Dim i As Integer
        Dim such_Len As Integer
        Dim zmax As Integer
        Dim Such_Str As String
        Rinstr = 0
        ' This early exit also covers an empty zeichenk with a non-empty suche, which returns 0
        ' without entering the loop.
        If Len(zeichenk) < Len(suche) Then
            Exit Function
        End If
        such_Len = Len(suche)
        ' zmax is the last start position where a full match still fits. For a 9-character text it
        ' is 9 with a 1-character search and 8 with a 2-character search.
        zmax = Len(zeichenk) - such_Len + 1
        ' Stepping from the right means the first hit is the last occurrence. Overlapping
        ' occurrences count, so Rinstr of aa in aaa returns 2, not 1.
        For i = zmax To 1 Step -1
            Such_Str = Mid$(zeichenk, i, such_Len)
            ' The = comparison follows Option Compare, which is Binary unless the project sets
            ' Text, so by default the search is case-sensitive and A does not match a.
            If Such_Str = suche Then
                Rinstr = i
                Exit Function
            End If
        Next
' Any error ends the function with the value set so far, which is 0 unless a match was already
' stored.
err_rinstr:
    End Function
    ''' <summary>
    ''' Starts the helper executable from the program folder. Returns 1 once Start has succeeded and
    ''' 0 on any error, which ShowError reports. Close releases only this Process object; the
    ''' started program keeps running and is not waited for.
    ''' </summary>
    Public Function ShellX_Teamviewer() As Long
        Dim startfilename As String
        Dim Process_Check As New System.Diagnostics.Process

        On Error GoTo err_shell1

        ' actpfad must already be set, as Main does at startup. An empty actpfad makes this Mid
        ' test throw, and the handler then reports the error and returns 0.
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            startfilename = actpfad & "\TeamviewerQS_de.exe"
        Else
            startfilename = actpfad & "TeamviewerQS_de.exe"
        End If
        ' An error on the lines above still yields 0, since a Long function's result is 0 before
        ' anything is assigned to it.
        ShellX_Teamviewer = 0

        Process_Check.StartInfo.FileName = startfilename
        Process_Check.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        ' Start throws when the file is missing from the program folder; the handler then reports
        ' the error and the result stays 0.
        Process_Check.Start()
        Process_Check.Close()

        ShellX_Teamviewer = 1

Exit_Shell1:
        Exit Function
err_shell1:
        Call ShowError()
        Resume Exit_Shell1
    End Function
    ''' <summary>
    ''' Deletes the first row of Nummerntabelle whose Nummern_Index key equals PNummer. When nothing
    ''' matches, the table stays unchanged.
    ''' </summary>
    Public Sub DelNummer(ByVal PNummer As String)
        'Funktion gibt Paketnummer frei
        Dim accessstr As String
        ' Created with New but opened only below, so the State test in the handler can tell
        ' whether Open got as far as opening it.
        Dim tbl_del As New ADODB.Recordset
        On Error GoTo err_del
        accessstr = "Nummerntabelle"
        ' Seek works only on a table opened directly with a keyset cursor and with the Index
        ' property set before the call.
        tbl_del.Open(accessstr, ErfassungCurrentDB,
        ADODB.CursorTypeEnum.adOpenKeyset,
        ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTableDirect)

        tbl_del.Index = "Nummern_Index"
        ' adSeekFirstEQ puts the cursor on the first index entry equal to PNummer. With no such
        ' entry the recordset ends at EOF, which the test below checks before deleting.
        tbl_del.Seek(PNummer, ADODB.SeekEnum.adSeekFirstEQ)
        If Not tbl_del.EOF Then
            ' adAffectCurrent removes only the row under the cursor, so a second row with the same
            ' number stays.
            tbl_del.Delete(ADODB.AffectEnum.adAffectCurrent)
        End If
        ' On the normal path the recordset is closed here, whether or not a row was deleted.
        tbl_del.Close()
err_del_exit:
        Exit Sub
err_del:
        Call ShowError()
        ' The State check keeps the handler from calling Close on a recordset that never opened,
        ' for example when ErfassungCurrentDB was closed or Nothing.
        If tbl_del.State = ADODB.ObjectStateEnum.adStateOpen Then tbl_del.Close()
        Resume err_del_exit
    End Sub
    ''' <summary>
    ''' Mono's shell start fails on Linux for all but a program, so there a folder or link goes to
    ''' xdg-open, the desktop's opener, with the backslashes of the program's paths turned round.
    ''' </summary>
    Public Sub Unix_Öffner(ByVal StartInfo As ProcessStartInfo)
        ' PlatformID.Unix is what the runtime reports on Linux; on Windows this Sub returns
        ' without touching StartInfo.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Any Arguments already set are replaced, not extended. The path goes in double quotes
            ' so that a name with spaces stays one argument: C:\prog\a b.pdf is passed as the
            ' single quoted argument C:/prog/a b.pdf.
            StartInfo.Arguments = """" & StartInfo.FileName.Replace("\", "/") & """"
            StartInfo.FileName = "xdg-open"
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when the file exists and 0 otherwise. File.Exists returns False instead of
    ''' throwing for invalid or inaccessible paths, so 0 does not tell a missing file from an
    ''' unreadable path.
    ''' </summary>
    Public Function Check_Datei_Vorhanden(ByVal Pfad_Datei As String) As Integer
        Try
            Check_Datei_Vorhanden = 0
            ' An empty or Nothing path also gives 0, because File.Exists returns False for it
            ' rather than throwing. A path that names a folder rather than a file gives 0 as well.
            If System.IO.File.Exists(Pfad_Datei) Then Check_Datei_Vorhanden = 1
        Catch fileNotFoundException As System.IO.FileNotFoundException
            Check_Datei_Vorhanden = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler / Funktion Check_Datei_Vorhanden")
            Check_Datei_Vorhanden = 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the VB Err object, so the text means something only when this is called from an On
    ''' Error handler before Err is cleared, as in CreateOID and DelNummer. It beeps before it shows
    ''' the message.
    ''' </summary>
    Public Sub ShowError()
        Dim ErrText As String
        ErrText = "Folgender Fehler ist aufgetreten:" + vbCrLf + vbCrLf
        ErrText = ErrText + Err.Description + vbCrLf
        ' Outside an error handler Err.Number is 0 and Err.Description is empty, so such a call
        ' shows only the heading and Number: 0.
        ErrText = ErrText + "Number: " & CStr(Err.Number)
        Beep()
        MsgBox(ErrText)
    End Sub

End Module
