Imports ADODB
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports System.Xml
Module Module1
    ''' <summary>
    ''' New creates a separate form instance when the module is first used. It is not the default
    ''' instance My.Forms.DPD_WebForm that Main passes to Application.Run; Main copies that one into
    ''' WebForm only after Run has returned.
    ''' </summary>
    Public WebForm As New DPD_WebForm
    Public Const GENERAL_PASSWORT1 As String = "<GENERAL_PASSWORT1>"
    Public Const GENERAL_PASSWORT2 As String = "<GENERAL_PASSWORT2>"
    Public Benutzer_Name As String
    Public PasswortStr As String
    ''' <summary>
    ''' Set by Main from the assembly location. GetDirectoryName returns no trailing backslash
    ''' except for a drive root such as C:\, which is why the path code here tests for one.
    ''' </summary>
    Public actpfad As String
    Public Paketverfolgung_Link As String
    Public Farbe_Nebenformulare As String
    Public Farbe_Unterformulare As String
    Public Farbe_Archiv As String
    Public ta_protokoll_writer As StreamWriter
    Public protokoll_datei_flag As Integer
    ''' <summary>
    ''' Defaults to the program folder and is replaced by the first line of datenpfad.txt. That line
    ''' may or may not end in a backslash, and it is Nothing for an empty file.
    ''' </summary>
    Public datenpfad As String
    Public pfad_ini_datei As String
    Public Pfad_Datensicherung_Str As String
    Public KnotenName As String
    Public ChildName As String
    Public KnotenIndex As Integer
    Public objXMLParentNodes As Object
    Public objXMLParentNode As Object
    ' Artikeldaten zur Übergabe des Zoll-Inhaltstexts an DPS-Office
    Public Structure Artikeldaten_Type
        ''' <summary>
        ''' One article line of one parcel, stored as Artikel_Posdaten(parcel, article); quantity is
        ''' text like every other field. Like all structures here this is a value type. Its strings
        ''' start as Nothing, and reading an array element into a variable makes a copy, so changes
        ''' to that copy do not reach the array.
        ''' </summary>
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
    ''' One saved import setup; AuftragimpAuswDaten holds 51 of them, indices 0 to 50. Its fields
    ''' share names with the module-level auftrag_ variables. Anzahl_Kopfzeilen and ODBC_Nummer are
    ''' text here but Integer and Double there, so copying between them converts.
    ''' </summary>
    Public Structure AuftragimpType
        Dim Importbeschreibung As String
        Dim Datenformat As String
        Dim Zeichensatz As String
        Dim Feldtrenner As String
        Dim ascii_code_feldtrenner As String
        Dim Anzahl_Kopfzeilen As String
        Dim Mandant As String
        Dim Paketdienst As String
        Dim Paketscheinart As String
        Dim Expresspaket As String
        Dim Importart As String
        Dim Importpfad As String
        Dim Tabname As String
        Dim Semdatei As String
        Dim Arbeitsplatz As String
        Dim Inselzuschlag As String
        Dim Land As String
        Dim Gewicht As String
        Dim Währung As String
        Dim Zahlungsart As String
        Dim ODBC_Name As String
        Dim ODBC_Nummer As String
        Dim Importfelder As String
        Dim GUID_Identnummer As String

        Dim auftrag_land_mp_flagge As Integer
        Dim auftrag_gewicht_mp_flagge As Integer
        Dim auftrag_nn_aufteilen_flagge As Integer
        Dim auftrag_landumwandlungsdatei_flagge As Integer
        Dim auftrag_drucken_flagge As Integer

        Dim auftrag_keine_zuordnung_flagge As Integer
        Dim auftrag_nicht_einlesen_flagge As Integer
    End Structure
    ''' <summary>
    ''' ExternAnbindungDaten holds 101 of these, indices 0 to 100. Nicht_Einlesen is the only
    ''' numeric field.
    ''' </summary>
    Public Structure ExternAnbindungStruct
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
    ''' <summary>
    ''' Per-parcel data, held in PaketDaten and ImpExp_Paketdaten. Weights, amounts and dimensions
    ''' are text, so any calculation must convert them, and an unset field is Nothing, not "0".
    ''' Customs data is fixed at five article lines per parcel, parallel to the global Artikel1_ to
    ''' Artikel5_ variables.
    ''' </summary>
    Public Structure PosDatenStruct
        Dim Gewicht As String                   ' Paketgewicht
        Dim Kleinp_Flag As Integer              ' Flag, ob Paket Kleinpaket ist
        Dim LQ_Flag As Integer                  ' Limited Quantities Flag ( 1 = limited , 0 = not limited )

        Dim Nachnahme_Betrag As String          ' Betrag für Nachnahme
        Dim Höherversicherungs_Betrag As String ' Betrag für Höherversicherung
        Dim Verwendungszweck As String
        Dim Inhalt As String

        ' Maße für weltweit
        Dim Länge As String
        Dim Breite As String
        Dim Höhe As String
        ' Versand markieren
        Dim NVE_Nummer As String

        Dim Paketscheinnummer As String
        Dim R_Paketscheinnummer As String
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

    ' Datenstruktur zur Übergabe GGVS-Texte an DPS-Office
    Public Structure GGVS_Type
        ''' <summary>
        ''' Up to three dangerous-goods entries per parcel, GGS1 to GGS3. Each has the same thirteen
        ''' fields as the single GGS_ variables, whose last one is named GGS_NAG_Erforderlich rather
        ''' than NAG.
        ''' </summary>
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

    ' Fehlerhaft importierte Aufträge
    Public Structure FehlerAuftragType
        ''' <summary>
        ''' Address of one order that failed to import. There is only one instance,
        ''' FehlerAuftragDaten, so writing a new failure replaces the previous one.
        ''' </summary>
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
    ' Datenstruktur für LCodes
    Public Structure LCodeType
        ''' <summary>
        ''' LCodeType and ISK_LCodeType have the same fields but are distinct types, so one cannot
        ''' be assigned to the other without copying field by field. The same holds for
        ''' XML_Zuordnung_Type and XML_Zuordnung_Kunden_Type.
        ''' </summary>
        Dim LCode As String
        Dim ISO_Land As String
    End Structure
    Public Structure ISK_LCodeType
        Dim LCode As String
        Dim ISO_Land As String
    End Structure
    Public Const MASK_MAX_FELDNR = 25
    Public Const MANDANT_MAX_FELDNR = 12
    Public Const act_v_nummer = 100
    ''' <summary>
    ''' ISO_CodeDaten holds 251 entries, indices 0 to 250.
    ''' </summary>
    Public Structure ISO_CodeType
        Dim Landname As String
        Dim Land As String
        Dim LCode As String
    End Structure

    'Paketshopdaten
    Public Structure PaketshopType
        ''' <summary>
        ''' Opening hours are two periods a day, morning and afternoon, each with an open and a
        ''' close text; the type does not fix a time format. Paketshopdaten holds 11 shops, indices
        ''' 0 to 10.
        ''' </summary>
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

    ''' <summary>
    ''' The offset is text, for example "-6" for the entry Main presets. WeltuhrDaten holds 101
    ''' entries.
    ''' </summary>
    Public Structure UhrType
        Dim Stadt As String ' Stadt
        Dim Zeitunterschied_Stunden As String ' Zeitunterschied in Stunden
    End Structure

    ''' <summary>
    ''' Feste_Längen_Zuordnungdaten holds 251 entries, and a_wert and e_wert share that bound.
    ''' </summary>
    Public Structure Feste_Längen_Zuordnung_Type
        Dim Feldname As String
        Dim Anzahl_Spalten As Integer
        Dim von_spalte As Integer
        Dim bis_Spalte As Integer
    End Structure

    Public Structure Retoure_Type
        Dim drucken_flag As Integer
        Dim pdf_flag As Integer
        Dim email_flag As Integer
        Dim email As String
        Dim Anzahl As Integer
        Dim druck_option_flag As Integer
    End Structure

    ''' <summary>
    ''' Counts are Long and the price is Double, so summed prices carry binary rounding and need
    ''' rounding before display or comparison. Auftrag_Statistik holds 31 rows, indices 0 to 30.
    ''' </summary>
    Public Structure Statistik_Type
        Dim Paketdienst As String
        Dim Paketscheinart As String
        Dim Service As String
        Dim AnzPakete As Long
        Dim AnzPakete_KeinPreis As Long
        Dim Preis As Double
    End Structure

    Public Structure XML_Zuordnung_Kunden_Type
        Dim Feldname As String
        Dim Knotenname As String
        Dim Childname As String
    End Structure

    Public Structure XML_Zuordnung_Type
        Dim Feldname As String
        Dim Knotenname As String
        Dim Childname As String
    End Structure

    ''' <summary>
    ''' Each table has 301 rows of three columns, with the second index running from 0 to 2.
    ''' </summary>
    Public express_landnamen_v(300, 2) As String               ' Array enthält die Express-Ländernamen und LCodes
    Public guarantee_landnamen_v(300, 2) As String               ' Array enthält die Guarantee-Ländernamen und LCodes
    ''' <summary>
    ''' Eight slots. Main fills 1 to 7 and leaves 0 empty.
    ''' </summary>
    Public Wochentag_v(7) As String
    ''' <summary>
    ''' Thirteen slots. Main fills 0 to 11.
    ''' </summary>
    Public monat_name(12) As String
    Public WinTrennzeichen As String              ' Datenbanktrennzeichen unter Windows
    Public sendflag As Integer                    ' Flag für serielle Schnittstelle  ( 82 = Comm_Too )
    Public CommBuffer As String ' Variable für Empfangsstring
    Public R_Buffer As Long                       ' Feld für Terminalinhalt
    Public Einzelpreis As Double                  ' Deutsche Einzelpreise
    Public Einzelpreis_v(20) As Double           ' Enthält Deutschlandweit die Einzelpreise für alle Gewichtsklassen
    Public Verwendungszweck_Str As String                  '  Verwendungszweck für KEP-Pakete
    Public AS400_Import_Pfad As String                     ' AS400-Importpfad
    Public AS400_Sicherungs_Pfad As String                 ' AS400-Sicherungpfad
    Public ralteria_pakart(10) As String                     ' Ralteria-Paketart
    Public Mandant_Heimatland_Ldkz As String             ' Ländrekennzeichen für Heimatland
    Public Pfad_Datei_Hintergrundbild1 As String          ' Pfad für Hintergrundbild1
    Public Pfad_Datei_Hintergrundbild2 As String          ' Pfad für Hintergrundbild2
    Public Werbetext_Str As String                          ' Werbetextmeldung von Mandant in Hinweisfenster
    Public ErrorStr As String                     ' Variable für Übergabe von ErrorMeldungen
    Public MailBetreff_Str As String                       ' Betreff in allen Mails
    Public Mailtext_Str As String                          ' variabler Mailtext je nach Formular
    Public Mailtext1_Str As String                         ' Textvorlage1
    Public Mailtext2_Str As String                         ' Textvorlage2
    Public Mailtext3_Str As String                         ' Textvorlage3
    Public MailCombo1_Str As String                        ' Auswahlliste (Combobox) Nr.1 in Mandantenmaske
    Public MailCombo2_Str As String                        ' Auswahlliste (Combobox) Nr.2 in Mandantenmaske
    Public MailCombo3_Str As String                        ' Auswahlliste (Combobox) Nr.3 in Mandantenmaske
    Public Mailtext1_ZweiteSprache_Str As String          ' Textvorlage1 (2.Sprache)
    Public Mailtext2_ZweiteSprache_Str As String          ' Textvorlage2 (2.Sprache)
    Public Mailtext3_ZweiteSprache_Str As String          ' Textvorlage3 (2.Sprache)
    Public MailCombo1_ZweiteSprache_Str As String        ' Auswahlliste (Combobox) Nr.1 in Mandantenmaske (2.Sprache)
    Public MailCombo2_ZweiteSprache_Str As String        ' Auswahlliste (Combobox) Nr.2 in Mandantenmaske (2.Sprache)
    Public MailCombo3_ZweiteSprache_Str As String        ' Auswahlliste (Combobox) Nr.3 in Mandantenmaske (2.Sprache)
    Public MailLink_ZweiteSprache_Str As String          ' Link inkl. Begrüßung (2.Sprache)
    Public MailLink_Str As String                          ' Link-Text
    Public MailInternet_Str As String                      ' Variable Internetadresse in Mail
    Public HTML_Text_Str As String                         ' hier steht der variable HTML-Text
    Public Abholung_MailBetreff_Str As String             ' Variable Mailtext
    Public Abholung_Mailtext_Str As String                ' Variable Mailtext
    Public auftrag_mail_versendet As Integer
    Public auftrag_fehler_beim_versenden As Integer
    Public auftrag_keine_mail_adresse As Integer
    Public auftrag_gesamt As Integer
    Public Delispickup_Str As String                     ' Flag, ob DPD-Server für Onlineabholung erreichbar
    Public P_SortAuswStr As String                      ' Sortierung bei Preisberechnung
    Public P_SortAuswFlag As Integer                    ' Flag für Sortierung
    Public Inselzuschlag_TextStr As String
    Public Inselzuschlag_Preis As String
    Public auftrag_detail_flag As Integer
    Public PlzdatenName As String                      ' Name der ODBC-Datenquelle für Postleitzahlen
    Public ArchivName As String                        ' Name der ODBC-Datenquelle für Archivdaten
    Public ErfassungName As String                     ' Name der ODBC-Datenquelle für Erfassungsdaten
    Public KundenName As String                        ' Name der ODBC-Datenquelle für Kunden   (Lieferempfänger)
    Public StammName As String                         ' Name der ODBC-Datenquelle für Stammdaten
    Public AusschlussName As String                   ' Name der ODBC-Datenquelle für Ausschlusskriterien
    Public RouterdatenName As String                     ' Name der ODBC-Datenquelle für Routerdaten
    Public DPD_RouterdatenName As String                     ' Name der ODBC-Datenquelle für Routerdaten bei DPD
    Public VorblgName As String
    Public ImpName As String                     ' Name der ODBC-Datenquelle für Importdaten
    Public Textdatei_EndungStr As String               ' Endungsname für Textdatei

    Public Einzelauftrag_doppelt_druck_flag As Integer            ' Artikelnummern des Paketes drucken
    Public Ziel_fortschritt As Integer                      ' z_fortschrittsfenster steigern
    Public AutoImp_Tabname As String                      ' Tabellenname der Importdatei bei Online-Import
    Public AutoImp_Identifier As Integer
    Public AutoImp_ConnectStr As String                ' Connect-String der Importdatenbank bei Online-Import
    Public ConnectStr As String                        ' ConnectString
    Public ODBC_Feldname As String
    Public dbsFileName As String                       ' Name der Datenbankdatei, die als Hauptdatei geöffnet sein soll
    Public dbsNameStr As String                        ' Name von currentDb (Achtung ist ein reserviertes Schlüsselwort)
    Public dbscurrent As Connection                 ' Liefert aktuelles Database-Objekt
    Public dbscurrent_odbc As Connection                 ' Liefert aktuelles Database-Objekt
    Public dbsAccount As Recordset                  ' Liefert Recordset-Objekt
    Public ArchivCurrentDB As Connection                 ' Variable für aktuelle Archivdatei
    Public ErfassungCurrentDB As Connection                 ' Variable für aktuelle Erfassungdatei
    Public KundenCurrentdb As Connection                 ' Variable für KundenCurrentDB
    Public StammCurrentDB As Connection                 ' Variable für StammCurrentDB
    Public AusschlussCurrentDB As Connection                 ' Variable für AusschlussCurrentDB
    Public PlzCurrentDB As Connection                 ' Variable für PlzCurrentDB
    Public VorblgCurrentDB As Connection                 ' Variable für VorblgCurrentDB
    Public RouterCurrentDB_Mandant As Connection     ' Variable für RouterCurrentDB_Mandant
    Public ImpCurrent As Connection                 ' Variable für ImpCurrent
    Public Ausland_Flag As Integer                    ' Flag für Erkennung der Auslandspreis-Berechnung
    Public Klein_vonKg As Double                   ' Kilogramm von für Kleinpaket
    Public Klein_bisKg As Double                   ' Kilogramm bis für Kleinpaket
    Public Letter1_vonKg As Double                  ' Kilogramm von für Letter1
    Public Letter1_bisKg As Double                  ' Kilogramm bis für Letter1
    Public Letter2_vonKg As Double                  ' Kilogramm von für Letter2
    Public Letter2_bisKg As Double                  ' Kilogramm bis für Letter2
    Public Man_Klein_vonKg As Double               ' Gewicht von für Kleinpaket laut Mandant
    Public Man_Klein_bisKg As Double               ' Gewicht bis für Kleinpaket laut Mandant
    Public Man_KP_Flag As Integer                    ' Flag, ob man Kleinpaket (KP) berechnet hat
    Public Man_Währung_Str As String                     ' Währung für Versandkosten
    Public Man_Zahlungsart_Str As String                  ' Zahlungsart (bar, rechnung, scheck usw.)
    Public Man_Betrag_Flag As Integer                     ' Flag, ob Betrag für Strategic oder SDS berechnet werden muß
    Public Man_Gewicht_Str As String                      ' Feld für Paketgewicht in Kilogramm
    Public Man_Retoure_Flag As Integer                   ' Flag, das ankennzeichnet, ob Retoureschein ausgedruckt werden soll
    Public MP_Vorblg_Land_Str As String                  ' Landname aus Vorbelegungsbank M+P
    Public MP_Vorblg_Gewicht_Str As String                  ' Gewicht aus Vorbelegungsbank M+P (DPD oder als Summengewicht
    Public MP_Vorblg_Maximalgewicht As Double               ' Maximalgewicht bei Vorbelegung von M+P
    Public Arbeitsplatz_Kürzel As String                  ' Kürzel für Arbeitsplatzkennung (bei Aktuell-Mandant)
    Public Tagesabschluss_Uhrzeit As String              ' enthält Uhrzeit bis wann Tagesabschluss durchgeführt wird
    Public Tagesabschluss_Mailadresse As String           ' enthält den Mailempfänger für den Tagesabschluss
    Public EMail_Tagesabschluss_Str As String              ' enthält internen Mailtext für Tagesabschluss
    Public EMail_Str_Kopie As String                      ' Enthält Adresse der Kopie
    Public Export_Kopie_Str As String                         ' Enthält den Export-Mandantenname für die Kopie
    Public Export_Kopie_Mandant_Kuerzel As String         ' Enthält das Mandant-Kürzel für die Kopie
    Public Abholung_Mailadresse As String                  ' Enthält Email-Empfänger für Paketabholung
    Public Abholung_Mailbetreff As String                  ' Enthält Mailbetreff für Paketabholung
    Public Abholung_Mailtext As String                     ' Enthält Mailtext für Paketabholung
    Public Abholung_Anzahl_Pakete As Long                ' Anzahl Pakete zur Abholung
    Public GGS_UN_Nummer As String                       ' ADR-Informationen für UN-Nr.
    Public GGS_Stoffname As String                     ' ADR-Informationen für Stoffname
    Public GGS_Zusatz As String                        ' ADR-Informationen für einschränkenden Zusatz
    Public GGS_Klasse As String                         ' ADR-Informationen für Gefahrgut-Klasse
    Public GGS_Nebengefahr As String                     ' ADR-Informationen für Nebengefahren
    Public GGS_Klassifizierungscode As String             ' ADR-Informationen für Klassifizierungscode
    Public GGS_Verpackungsgruppe As String               ' ADR-Informationen für Verpackungsgruppe
    Public GGS_Verpackungsart As String                    ' ADR-Informationen für Verpackungsart
    Public GGS_Gewicht As String                         ' ADR-Informationen für schweres Gewicht
    Public GGS_NEM_Gewicht As String                     ' ADR-Informationen für NEM-Gewicht
    Public GGS_Faktor As String                         ' ADR-Informationen für Faktor
    Public GGS_TBC As String                            ' ADR-Informationen
    Public GGS_NAG_Erforderlich As String                    ' ADR-Informationen
    Public Service_Paket As String                       ' Flag, ob Servicepaket oder kein Servicepaket
    Public ProAktiv_MsgType1 As Integer               'ProAktiv_MsgType1 = 1 : Nummer  =2 Email
    Public ProAktiv_MsgValue1 As String               'ProAktiv_MsgValue1 enthält Nummer oder Email
    Public ProAktiv_MsgRule1 As Integer               'ProAktiv_MsgRule1
    Public ProAktiv_MsgType2 As Integer               'ProAktiv_MsgType1 = 1 : Nummer  =2 Email
    Public ProAktiv_MsgValue2 As String               'ProAktiv_MsgValue1 enthält Nummer oder Email
    Public ProAktiv_MsgRule2 As Integer
    Public ProAktiv_MsgType3 As Integer               'ProAktiv_MsgType1 = 1 : Nummer  =2 Email
    Public ProAktiv_MsgValue3 As String               'ProAktiv_MsgValue1 enthält Nummer oder Email
    Public ProAktiv_MsgRule3 As Integer
    Public ProAktiv_MsgType4 As Integer               'ProAktiv_MsgType1 = 1 : Nummer  =2 Email
    Public ProAktiv_MsgValue4 As String               'ProAktiv_MsgValue1 enthält Nummer oder Email
    Public ProAktiv_MsgRule4 As Integer
    Public Express_Pers_Uebergabe As Integer                    ' Flag, ob Persönliche Übergabe ausgewählt wurde
    Public Express_Pers_Stockwerk As String                  ' Feldinhalt für Stockwerk bei persönlicher Übergabe
    Public Express_Pers_Gebäude As String                  ' Feldinhalt für Gebäude bei persönlicher Übergabe
    Public Express_Pers_Abteilung As String                  ' Feldinhalt für Abteilung bei persönlicher Übergabe
    Public Express_Pers_Name As String                  ' Feldinhalt für Name bei persönlicher Übergabe
    Public Express_Pers_Telefon As String                ' Feldinhalt für Telefon bei persönlicher Übergabe
    Public Express_Pers_Identnummer As String                ' Feldinhalt für Identnummer bei persönlicher Übergabe
    Public Absender_Kundennummer_Str As String                    ' absender Kundennummer
    Public Absender_Name1_Str As String                           ' Absender Name1
    Public Absender_Name2_Str As String                           ' Absender Name2
    Public Absender_Strasse_Str As String                         ' Absender Strasse
    Public Absender_Land_Str As String                            ' Absender Land
    Public Absender_Plz_Str As String                             ' Absender Plz
    Public Absender_Ort_Str As String                             ' Absender Ort
    Public Absender_Telefon_Str As String                         ' Absender Telefon
    Public Absender_Telefax_Str As String                         ' Absender Telefax
    Public Depot_Zeile1_Str As String                           ' Depot_Zeile1          (ausgemusterter Absender)
    Public Depot_Zeile2_Str As String                           ' Depot_Zeile2          (ausgemusterter Absender)
    Public Depot_Zeile3_Str As String                           ' Depot_Zeile3          (ausgemusterter Absender)
    Public Depot_Zeile4_Str As String                           ' Depot_Zeile4          (ausgemusterter Absender)
    Public Depot_Zeile5_Str As String                           ' Depot_Zeile5          (ausgemusterter Absender)
    Public Depot_Zeile6_Str As String                           ' Depot_Zeile6          (ausgemusterter Absender)
    Public Mandant_KundenNr_Str As String                              ' Holt KundenNr
    Public Mandant_Name1_Str As String                              ' Holt Name1
    Public Mandant_Name2_Str As String                              ' Holt Name2
    Public Mandant_Name3_Str As String                              ' Holt Name3
    Public Mandant_Strasse_Str As String                            ' Holt Strasse
    Public Mandant_Land_Str As String                              ' Holt Landnamen
    Public Mandant_Plz_Str As String                              ' Holt Plz
    Public Mandant_Ort_Str As String                              ' Holt Ort
    Public Mandant_Telefon_Str As String                         ' Mandant Telefon
    Public Mandant_Telefax_Str As String                         ' Mandant Telefax
    Public Mandant_Bildpfad_Str As String                        ' Mandant Bildpfad für Natural-Print
    Public Mandant_Mischkalkulation As Integer                      'Flag, ob Auftragserfassung mit Preisunterdrückung um 0.46 Euro erfolgt 
    Public Neutral_Kundennummer As String                           ' Neutrale Kundennummer
    Public Neutral_Name1 As String                                  ' Neutraler Name1
    Public Neutral_Name2 As String                                  ' Neutraler Name2
    Public Neutral_Name3 As String                                  ' Neutraler Name3
    Public Neutral_Name4 As String                                  ' Neutraler Name4
    Public Neutral_Strasse As String                                ' Neutrale Strasse
    Public Neutral_Land As String                                  ' Neutrale Land
    Public Neutral_Plz As String                                  ' Neutrale Plz
    Public Neutral_Ort As String                                  ' Neutrale Ort
    Public Neutral_Telefon As String                                ' Neutraler Telefon
    Public Neutral_Telefax As String                                ' Neutraler Telefax
    Public Neutral_Handy As String                                  ' Neutraler Handy
    Public Neutral_eMail As String                                  ' Neutrale eMail
    Public Abhol_Kundennummer As String                                ' Abholer/Sender Kundennummer
    Public Abhol_Name1 As String                                      ' Abholer/Sender Name1
    Public Abhol_Name2 As String                                      ' Abholer/Sender Name2
    Public Abhol_Name3 As String                                      ' Abholer/Sender Name3
    Public Abhol_Strasse As String                                    ' Abholer/Sender Strasse
    Public Abhol_Land As String                                      ' Abholer/Sender Land
    Public Abhol_Plz As String                                      ' Abholer/Sender Plz
    Public Abhol_Ort As String                                      ' Abholer/Sender Ort
    Public Abhol_Telefon As String                                    ' Abholer/Sender Telefon
    Public Abhol_Telefax As String                                    ' Abholer/Sender Telefax
    Public Abhol_Strasse_Original As String
    Public Abhol_Land_Original As String
    Public Abhol_Plz_Original As String
    Public Abhol_Ort_Original As String
    Public Print_Abhol_Kundennummer As String                        ' Abholer/Sender Kundennummer
    Public Print_Abhol_Name1 As String                              ' Abholer/Sender Name1
    Public Print_Abhol_Name2 As String                              ' Abholer/Sender Name2
    Public Print_Abhol_Name3 As String                              ' Abholer/Sender Name3
    Public Print_Abhol_Strasse As String                            ' Abholer/Sender Strasse
    Public Print_Abhol_Land As String                              ' Abholer/Sender Land
    Public Print_Abhol_Plz As String                              ' Abholer/Sender Plz
    Public Print_Abhol_Ort As String                              ' Abholer/Sender Ort
    Public Print_Abhol_Telefon As String                            ' Abholer/Sender Telefon
    Public Print_Abhol_Telefax As String                            ' Abholer/Sender Telefax
    Public empfänger_name_flagge As Integer                          ' Flag, welches anzeigt, ob Namen vom Lieferempfänger geändert wurden
    Public empfänger_Strasse_flagge As Integer                          ' Flag, welches anzeigt, ob Strasse vom Lieferempfänger geändert wurde
    Public empfänger_land_flagge As Integer                          ' Flag, welches anzeigt, ob Land vom Lieferempfänger geändert wurde
    Public empfänger_plz_flagge As Integer                          ' Flag, welches anzeigt, ob Plz vom Lieferempfänger geändert wurde
    Public Intervall_Sekunden As Long         ' ab dieser Intervallzeit in Sekunden erfolgt Timer-Aktualisierung
    Public AnzTimer_Sekunden As Long           ' Anzahl der Timer-Aufrufe seit Programmstart in Sekunden
    ''' <summary>
    ''' As New creates these recordsets when the module is initialised. tbl_email and the Connection
    ''' variables have no New and stay Nothing until assigned.
    ''' </summary>
    Public tbl_global As New Recordset
    Public tbl_erf_spezial As New Recordset
    Public ImpIndex(250) As Integer
    Public SemiIndex(250) As Integer
    Public excel_tabellen_v(100) As String
    Public AnzAuftraege As Long                       ' Anzahl gefundene Aufträge aus Mandantenauswahl
    Public PrintFlag As Integer                        ' Flag, um Print durchzuführen
    Public ok_flag As Integer                         ' Mehrzweckflag, um Verhalten von Unterbildschirm festzulegen
    Public ggs_index As Integer                         ' Mehrzweck-Index, um GGS-Informationen eintragen zu können
    Public pnr_ausw_index As Integer                  ' globaler Index, um Paketnummern-Arrayindex von Paketnummern- Massenauswahl bekommen zu können
    Public Const EXPORT_MAX_INDEX = 200               ' Maximale Anzahl Export-Spalten
    ''' <summary>
    ''' Sized from EXPORT_MAX_INDEX, 200, which gives 201 slots (0 to 200).
    ''' </summary>
    Public export_ausw_index(EXPORT_MAX_INDEX) As String      ' globaler Index, um Feldnamen von exportdefinition durchlaufen zu können
    Public export_sort_v(2) As String                        ' enthält Kopf- und Fuss-Sortiertext für Export-Druck
    Public pakart_str As String                           ' enthält Kopie-Auswahl von Paketart, weil dieses global Variable in Paketsymbol-Form überschrieben wird.
    Public expart_str As String                            ' enthält Kopie-Auswahl von Expresspart, weil dieses global Variable in Paketsymbol-Form überschrieben wird.
    Public p_journal_index As Integer                      ' globaler Index, wird verwendet, um Journal vom Startmenü aus zu starten
    Public p_vorbelegung_index As Integer                  ' globaler Index, wird verwendet, um ODBC-Vorbelegung vom Startmenü aus zu starten
    Public nn_flag As Integer                           ' globaler Flag, um Nachnahmebetrag in Paketerfassung abzufragen zu können.
    Public fehler_flag As Integer                        ' Flag, zur Indikation ob Fehler in Erfassung oder Archiv auftraten (Feld wird bei dbsFileNmae = xxx.zzz abgefragt)
    Public K_Flag As Integer                           ' Flag zum Nachmelden der Subform zeitverzögert
    Public KP_Flag As Integer                        ' Flag, ob Kleinpaket berechnet wurde
    Public Maus_Flag As Integer                            ' Flag, ob Maus im Druckfenster aktiv ist.
    Public Hinzufügen_Ändern_Print_Flag As Integer   ' Flag, ob Drucker bei Aktuell auswählen abgefragt wird. <> abgefragt,  Wert=0 nicht abfragen
    Public Print_Option_Flag As Integer                ' option-Button-Flag für Druckfenster
    Public Liste_Sort_Flag As Integer                    ' Flag, welches festlegt, welches Sortierfeld bei Listendruck verwendet wird
    Public Listendruck_Option_Flag As Integer                       ' Sortiervariable für Listendruck
    Public Fenster_Ausw_Flag As Integer
    Public Intact_Aktion_Flag As Integer
    Public garvovan_gefahrgut_flag As Integer
    Public artikel_ausw_flag As Integer
    Public währung_ausw_flag As Integer
    Public artikel_ext_datenbank_gefunden_flagge As Integer
    Public artikelnummer_v(20) As String
    Public artikelanzahl_v(20) As String
    Public ean_nummern_v(20) As String
    Public Routernummer_Sort_Flag As Integer                ' Flag, damit nach Routernummer sortiert ausgewertet werden kann
    Public Mandant_Retoure_Flag As Integer                  ' Flag, um festzustellen, ob Mandanten-Retoure erfolgen soll
    Public wz_flag As Integer                          ' Flag für Adresswechsel
    Public bv_flag As Integer                          ' Flag, für Berechnung des Box-Volumens
    Public ActAuswOption As Integer                           ' Option-Schalter in ActAuswahl-Maske
    Public Blanko_Option_Flag As Integer                        ' Flag, damit auch bei technischen Fehlern leere Paketschein-Etiketten eingelesen werden können
    Public Allgemein_Flag As Integer                         ' Flag, um festzulegen, dass Kunden-ID angezeigt wird.
    Public expressbutton_flag As Integer                  ' Flag, der für Express bzw. International verwendet wird
    Public Router_OK_Flag As Integer                     ' Flag, das anzeigt, ob der letzt übergebene Datensatz als OK-Datensatz definiert ist
    Public VersionNr_Str As String                        ' DLL-Versionsnummer
    Public DSort_Str As String                            ' Datenbank-Sortierung (Enthält das Kürzel )
    Public OSort_Str As String                          ' ODBC-Sortierung  (enthält das Komplettfeld z.B. Name1)
    Public IATA_Like_Code_Str As String                  ' enthält IATA-Leitcode (bei SDS)
    Public Barcode_IdentStr As String              ' enthält Strasse bzw. Ort
    Public G_Priority_Str As String                ' Enthält G_Priority-Bezeichnung aus Router
    Public k1_flag As Integer                      ' Flag, der signalisiert, daß K1 Kundenart vorhanden ist
    Public archiv_flag As Integer                  ' Flag, damit Auswahl für Archivierung erfolgt
    Public f_flänge_flag As Integer               ' Flag, damit Flanschmontrieranleitung Seite 2 gedruckt wird
    Public alledrucken_flag As Integer              ' Flag, damit alle Pakete einer Position zur Zeit gedruckt werden
    Public gls_auswahl_flag As Integer                  ' Flag, welches signalisiert, aus welchem Auswahlfenster Delis aufgerufen wird. =0 von Master aufgerufen, =1 von Aktuell
    Public DatumAuswStr As String                             ' Datum für Selektion bzw. Deplanung
    Public AuswPakNr_Str As String                          ' Paketnummer durch Selektion
    Public Ausw_GUID_Nr As String                       ' enthält die GUID-Nummer des aktuell bearbeiteten Auftrages
    Public von_PakNr As String                              ' von Paketnummer für Routenabholung
    Public bis_PakNr As String                              ' bis Paketnummer für Routenabholung
    Public AuswLieferNr As String                             ' Lieferscheinnummer durch Selektion <> aktuell
    Public AuswKundenNr As String                             ' Kundennummer durch Selektion  <> aktuell
    Public Ausw_MandantNr As Long                            ' Mandantnummer durch Selektion  <> aktuell
    Public Ausw_Mandant_IdentStr As String                      ' Mandantennummer oder Mandantenname für Auswahl
    Public ausw_funktion_flagge As Integer                 ' Flagge, für ActAuswahl-Form
    Public Print_Ausw_Mandant_IdentStr As String                       ' enthält Auswahlmandantnummer in Druckfenster
    Public Print_Mandant_AuswFlag As String             ' Flag, um festzustellen, ob im Druckfenster Mandanten ausgewählt werden
    Public Print_Ausw_Paketdienst As String             ' Paketdienstkürzel in Druckfenster
    Public Print_Ausw_Paketscheinart As String                         ' Paketscheinart in Druckfenster
    Public Print_Ausw_Express As String                          ' Expressart in Druckfenster
    Public Print_Ausw_Dringlichkeit As String                        ' Dringlichkeit in Druckfenster
    Public Print_Ausw_Drucker As String                          ' Eingeschaltenen Drucker in Druckfenster übergeben
    Public Print_Ausw_Arbeitsplatz As String                      ' Eingeschalteter Arbeitsplatz in Druckfenster übergeben
    Public Print_Ausw_Lieferscheinnummer As String                       ' enthält Auswahlmandantnummer in Druckfenster
    Public Print_Ausw_Inselzuschlag As String                      'enthält Auswahlinselzuschlag in Druckfenster
    Public Print_Ausw_Sort1 As String                               ' enthält Druck-Sortierung
    Public Print_Ausw_Sort2 As String                               ' enthält Druck-Sortierung
    Public Ausw_Sort1 As String                                     ' enthält Detail-Sortierung
    Public Ausw_Sort_Vorz1 As String                                ' Enthält Vorzeichen für Ausw_Sort1
    Public Ausw_Sort2 As String                                       ' enthält Detail-Sortierung
    Public Ausw_Sort_Vorz2 As String                                 ' Enthält Vorzeichen für Ausw_Sort2
    Public Tagesabschluss_Mandant_IdentStr As String                     ' enthält Mandanten-Nummer
    Public Ausw_Routes_Dateiname As String            ' Routes-Dateiname
    Public Ausw_Country_Dateiname As String
    Public Ausw_Depots_Dateiname As String
    Public Ausw_Serviceinfo_Dateiname As String
    Public FilterAuswStr As String                          ' für Going Green Formular abgefragter SQL String für Filter-auswahl
    Public Verp_AuswStr As String                           ' für Listenausdruck
    Public Sprache_AuswStr As String                        ' für Listenausdruck
    Public Inhalt_VorblgStr As String ' Inhalt
    Public Scann_AuswPakete As String ' Paketnummern für scanfrei-Quittierung
    Public Vorblg_Gewicht_Str As String                          ' Feld für Paketgewicht
    Public Vorblg_Länge_Str As String                          ' Feld für Paketlänge
    Public Vorblg_Breite_Str As String                          ' Feld für Paketbreite
    Public Vorblg_Höhe_Str As String                          ' Feld für Pakethöhe
    Public Vorblg_Währung_Str As String                        ' Feld für Nachnahmebetrag
    Public Vorblg_Zahlungsart_Str As String                        ' Feld für Zahlungsart
    Public scan_freigeben_sperren_flag As Integer           ' Flag, um festzustellen, welche Funktion sichtbar gemacht werden soll, wenn auf Scann-Button geklickt wird
    ''' <summary>
    ''' Two filter conditions, at indices 0 and 1.
    ''' </summary>
    Public Filter_Name(1) As String                                    ' Feldname 1/2
    Public Filter_Operator(1) As String                                ' Vergleichsoperator 1/2
    Public Filter_Text(1) As String                                    ' Vergleichstext 1/2
    Public Filter_CombStr As String                           ' Combobox für Zuordnung
    Public Filter_Cancel As Integer                              ' FlagCancel
    Public Seek_Name As String                                   ' Enthält Suchbegriff für Name im Formular Tab_Erf_Master
    Public Seek_Vorname As String                              ' Enthält Suchbegriff für Vorname im Formular Tab_Erf_Master
    Public Seek_Strasse As String                                   ' Enthält Suchbegriff für Strasse im Formular Tab_Erf_Master
    Public Seek_Plz As String                                 ' Enthält Suchbegriff für Plz im Formular Tab_Erf_Master
    Public Seek_Ort As String                                  ' Enthält Suchbegriff für Ort im Formular Tab_Erf_Master
    Public Seek_Kundennummer As String                       ' Enthält Suchbegriff für Kundennummer im Formular Tab_Erf_Master
    Public Seek_Cancel As Integer                             ' FlagCancel
    Public Seek_Flag As Integer                                    ' wird gesetzt, wenn gefundener Suchbegriff gefunden wurde
    Public AuswDatum1 As String
    Public AuswDatum2 As String
    Public Ausw_Name1 As String                         ' Name1 als Ersatz für dbsAccount("Name1")
    Public Ausw_Name2 As String                         ' Name2 als Ersatz für dbsAccount("Name2")
    Public Ausw_Name3 As String                         ' Name3 als Ersatz für dbsAccount("Name3")         
    Public Ausw_Name4 As String                         ' Name4 als Ersatz für dbsAccount("Name4")
    Public Ausw_Name5 As String                         ' Name5 als Ersatz für dbsAccount("Name5")
    Public Ausw_Name6 As String                        ' = Abteilung
    Public Ausw_Strasse As String                        ' = Strasse
    Public Ausw_Land As String                      ' Laendername
    Public Ausw_Plz As String                      ' = plz
    Public Ausw_Ort As String                      ' = ort
    Public Ausw_Telefon As String                      ' Variable, um vermehrte Abfragen bei telefon zu erhalten
    Public Ausw_Telefax As String                      ' Variable, um vermehrte Abfragen bei telefon zu erhalten
    Public Ausw_eMail As String
    Public Ausw_Feldinhalt As String                       ' enthält den Inhalt des abgefragten Feldes
    Public Ausw_Freifeld1 As String                       ' Enthält Inhalt von Freifeld in Retourendatei
    Public Ausw_Freifeld2 As String                       ' Enthält Inhalt von Freifeld in Retourendatei
    Public Ausw_Freifeld3 As String                       ' Enthält Inhalt von Freifeld in Retourendatei
    Public Ausw_Kundennummer As String                     ' Enthält Inhalt von Kundennummer in Retourendatei 
    Public Ausw_Lieferscheinnummer As String                  ' Enthält Inhalt von Lieferscheinummer in Retourendatei 
    Public Ausw_Rechnungsnummer As String                     ' Enthält Inhalt von Rechnungsnummer in Retourendatei 
    Public Ausw_Listennummer As String                        ' Enthält Inhalt von Listennummer in Retourendatei 
    Public Ausw_Paketscheinnummer As String
    Public Ausw_Express_Str As String                      ' Expresspaket 
    Public Ausw_Pakart_Str As String                      ' Maße für Paketart
    Public Ausw_GefZusatz_Str As String                   ' enthält GefZusatz-Button Information
    Public Ausw_Hausnummer As String
    Public Ausw_Dringlichkeit As String                   ' Dringlichkeit für Journalauswertung
    Public Ausw_Gewicht As String                          ' enthält Gewicht für Journalauswertung
    Public Gebühren_v(20) As String                            ' enthält Gebühren-Teilbeträge
    Public Bemerkung_v(20) As String                           ' Bemerkungsfeld je Paket
    Public Paket_Gewicht_v(20) As String                          ' Enthält Gewicht des Paketes als String   
    Public Referenz_v(20) As String                            ' enthält Referenz bzw. Haftpflichtwert
    Public Auftrag_Statistik(30) As Statistik_Type    ' Array enthält Mandanten-Statistik-Werte (Mandant, Online-Erfassung etc.)
    Public Mandant_Währung_Str As String                       ' Währung für Versandkosten
    Public Mandant_Zahlungsart_Str As String                  ' Zahlungsart (bar, rechnung, scheck usw.)
    Public Mandant_Betrag_Flag As Integer                     ' Flag, ob Betrag für Strategic oder SDS berechnet werden muß
    Public Mandant_MaximalGew As Double                        ' enthält Maximalgewicht für Mandant
    Public Mandant_Kostenstelle_Str As String                      ' Kostenstelle (z.B. bei GVP-Anmeldung) 
    Public Mandant_Länge_Str As String
    Public Mandant_Breite_Str As String
    Public Mandant_Höhe_Str As String
    Public Mandant_Gewicht_Str As String
    Public Mandant_Vorausverfügung_Str As String
    Public Mandant_Billing_Service_Str As String
    Public Mandant_Incoterm_Str As String
    Public Mandant_Frankatur_Str As String
    Public Mandant_Sendungsart_Str As String ' Sendungsart
    Public Landname_Deutsch_Str As String                 ' Landname in deutsch
    Public Landname_Englisch_Str As String                ' Landname in englisch
    Public Landname_Französisch_Str As String             ' Landname in französisch   
    Public EU_Mitglied_Str As String                           ' Flag, das anzeigt, ob aktuelles Mitglied der EU angehört
    Public remote_area_typ As String                           ' Flag, um festzustellen, ob Random ist oder nicht  (NOREM = keine Random, RANOR = Random, RECEU = Random, RESEU = Random, RATEU = Random)
    Public paketkarte_cp71_flag As Integer               'Flag, um festzustellen, dass für Post CP71-Paketkarte benötigt wird
    Public paketkarte_cn23_flag As Integer               'Flag, um festzustellen, dass für Post CN23-Paketkarte benötigt wird
    Public zahlkarte_tfp3_flag As Integer               'Flag, um festzustellen, dass für Post TFP3-Zahlkarte benötigt wird   
    Public Tarif_Zustellung_Str As String
    Public Tarif_Abholung_Str As String
    Public Tarif_Abrechnungsnummer_Str As String
    Public Tarif_Ort_Str As String
    Public Tarif_GoGreen_Flagge As Integer
    Public Tarif_Paketankündigung_Flagge As Integer
    Public Tarif_Pers_Uebergabe_Flagge As Integer
    Public Tarif_Sperrgut_Flagge As Integer
    Public Tarif_TV_A_Flagge As Integer
    Public Tarif_TV_B_Flagge As Integer ' Flag, um festzustellen ob Aufpreis für Trinkwasserverordnung A erfassen kann oder ob bereits vorhandene Punkte abzuziehen sind
    Public DPD_Paketverfolgung_Str As String
    Public DPD_Grafik_Str As String
    Public DPD_Gefgut_LfdNummer As Integer
    Public DPD_GefGut_Pfad As String
    Public DPD_Gefgut_MailStr As String
    Public DPD_Rückhol_Pfad As String
    Public DPD_Rückhol_MailStr As String
    Public DPD_Retoure_PfadStr As String
    Public DPD_Expresspaket_Ldkz As String
    Public DPD_Plz_Prüf_Flag As Integer
    ''' <summary>
    ''' In VB.NET the final As applies to every name in a comma list, so all three are Integer. The
    ''' same holds for every other comma list in this module, including the String and Double lists.
    ''' </summary>
    Public dpd_express_vorblg_flag, dpd_zuschlag_flag, dpd_systemdatum_flag As Integer
    Public dpd_listen_sortier_str As String
    Public DPD_Listendruck_Option_Flag, DPD_Paketscheindruck_Option_Flag, dpd_gesanl_zusatzlabel_flag As Integer
    Public DPD_Mandant_MaximalGew As Double
    Public DPD_Mandant_Maximal_Höherversicherungsbetrag As Double
    Public dpd_paketpreis_weitere_pakete_flag, dpd_pflichtfelder_flag, dpd_predict_vorbelegung_flag, dpd_extra_drucken_flag, dpd_extra_drucken_paketnummer As Integer
    Public DPD_Mail_Empfänger_Name1, DPD_Mail_Empfänger_Name2, DPD_Mail_Empfänger_Name3, DPD_Mail_Empfänger_Name4 As String
    Public DPD_Mail_Empfänger_Strasse, DPD_Mail_Empfänger_Land, DPD_Mail_Empfänger_Plz, DPD_Mail_Empfänger_Ort As String
    Public GLS_Paketverfolgung_Str, GLS_Expresspaket_Ldkz, GLS_Grafik_Str As String
    Public GLS_Mandant_MaximalGew As Double
    Public GLS_Plz_Prüf_Flag As Integer
    Public gls_listen_sortier_str As String
    Public GLS_Listendruck_Option_Flag, GLS_Paketscheindruck_Option_Flag, gls_express_vorblg_flag, gls_zuschlag_flag, gls_check_gesanl_flag, gls_gesanl_zusatzlabel_flag As Integer
    Public gls_systemdatum_flag, gls_paketpreis_weitere_pakete_flag, gls_pflichtfelder_flag, gls_extra_drucken_flag, gls_extra_drucken_paketnummer As Integer
    Public Hermes_Paketverfolgung_Str, Hermes_Expresspaket_Ldkz, Hermes_Grafik_Str As String
    Public Hermes_Plz_Prüf_Flag As Integer
    Public Hermes_listen_sortier_str As String
    Public Hermes_Listendruck_Option_Flag, Hermes_Paketscheindruck_Option_Flag As Integer
    Public Hermes_Mandant_MaximalGew As Double
    Public Hermes_pflichtfelder_flag, Hermes_zuschlag_flag, Hermes_extra_drucken_flag, Hermes_express_vorblg_flag, Hermes_Nummern_Zuordnung_Flag, Hermes_extra_drucken_paketnummer As Integer
    Public HERMES_Mandant_Versendernummer_Str, HERMES_Mandant_Kundennummer_International_Str, HERMES_Mandant_Kundennummer_National_Str As String
    Public Hermes_paketpreis_weitere_pakete_flag, Hermes_einzelgewichte_flag As Integer
    Public Hermes_EMail_Depot_Str As String
    Public OPEXX_Paketverfolgung_Str, OPEXX_Expresspaket_Ldkz, OPEXX_Grafik_Str As String
    Public OPEXX_Mandant_MaximalGew As Double
    Public OPEXX_Abfrage_Abmessungen_Flagge, OPEXX_Plz_Prüf_Flag As Integer
    Public opexx_listen_sortier_str As String
    Public OPEXX_Listendruck_Option_Flag, OPEXX_Paketscheindruck_Option_Flag, opexx_express_vorblg_flag, opexx_zuschlag_flag, opexx_check_gesanl_flag, opexx_gesanl_zusatzlabel_flag As Integer
    Public opexx_systemdatum_flag, opexx_paketpreis_weitere_pakete_flag, OPEXX_Exportdatei_AuswFlag, OPEXX_Exportdatei_FTP_Flag, OPEXX_Exportdatei_SMTP_Flag As Integer
    Public opexx_pflichtfelder_flag, opexx_extra_drucken_flag, opexx_extra_drucken_paketnummer, opexx_nextday_flag As Integer
    Public Transoflex_Paketverfolgung_Str, Transoflex_Grafik_Str, Transoflex_EMail_Depot_Str As String
    Public Transoflex_Listendruck_Option_Flag, Transoflex_Paketscheindruck_Option_Flag As Integer
    Public transoflex_listen_sortier_str As String
    Public Transoflex_Plz_Prüf_Flag, Transoflex_Nummern_Zuordnung_Flag As Integer
    Public Transoflex_Expresspaket_Ldkz As String
    Public Transoflex_express_vorblg_flag, transoflex_zuschlag_flag, transoflex_einzelgewichte_flag As Integer
    Public Transoflex_Mandant_MaximalGew As Double
    Public Transoflex_Ärztemusterversand_Flagge, transoflex_paketpreis_weitere_pakete_flag, Transoflex_Exportdatei_AuswFlag, Transoflex_Exportdatei_FTP_Flag, Transoflex_Exportdatei_SMTP_Flag As Integer
    Public produkt_barcode_index(10) As String
    Public leitweg_kürzel_str, leitweg_lcode_str As String
    Public Transoflex_Mandant_Kundennummer_National_Str, Transoflex_Mandant_Kundennummer_International_Str, Transoflex_Mandant_Versendernummer_Str As String
    Public transoflex_pflichtfelder_flag, transoflex_extra_drucken_flag, transoflex_extra_drucken_paketnummer As Integer
    Public Spedition_Paketverfolgung_Str, Spedition_Grafik_Str, Spedition_EMail_Depot_Str, Spedition_Export_Pfad, Spedition_Export_MailStr As String
    Public Spedition_Listendruck_Option_Flag, Spedition_Paketscheindruck_Option_Flag As Integer
    Public spedition_listen_sortier_str As String
    Public Spedition_Plz_Prüf_Flag, Spedition_Nummern_Zuordnung_Flag As Integer
    Public Spedition_Expresspaket_Ldkz As String
    Public Spedition_express_vorblg_flag, Spedition_zuschlag_flag, Spedition_systemdatum_flag, spedition_einzelgewichte_flag As Integer
    Public Spedition_Mandant_MaximalGew As Double
    Public spedition_paketpreis_weitere_pakete_flag, spedition_pflichtfelder_flag, spedition_extra_drucken_flag, spedition_extra_drucken_paketnummer As Integer
    Public w_exp_sort(2) As String
    ''' <summary>
    ''' The literal 200 matches EXPORT_MAX_INDEX but is not tied to it. This array and
    ''' w_exp2_feldnamen keep 201 slots even if the constant changes.
    ''' </summary>
    Public w_exp_feldnamen(200) As String
    Public w_exp_zeichensatz, w_exp_feldtrenner, w_exp_anführungszeichen, w_exp_kopfzeilen, w_exp_kopfzeile_str As String
    Public w_exp_dateiname(5) As String
    Public w_exp_semaphore, w_exp_pfad, w_exp_mandant_kuerzel, w_exp_paketdienst, w_exp_paketscheinart, w_exp_service As String
    Public w_exp_mail_datei_name, w_exp_mail_sem_name, w_exp_mail_Str As String
    Public w_exp_SMTP_Mailserver_Name, w_exp_SMTP_Benutzer_Name, w_exp_SMTP_Benutzer_Passwort, w_exp_SMTP_Mailserver_Port, w_exp_SMTP_Mail_Versender, w_exp_SMTP_SSL As String
    Public w_exp_FTP_versenden As Integer
    Public w_exp_FTP_Host_Name, w_exp_FTP_User_ID, w_exp_FTP_Passwort, w_exp_FTP_Port, w_exp_FTP_Server_Verzeichnis As String
    Public w_exp_error_print_flag, w_exp_error_delete_flag As Integer
    Public w_exp2_feldnamen(200) As String
    Public w_exp2_zeichensatz, w_exp2_feldtrenner, w_exp2_feldtrenner_pnummern, w_exp2_kopfzeilen As String
    Public w_exp2_dateiname(3) As String
    Public w_exp2_semaphore, w_exp2_pfad As String
    Public EMail_Depot_Str As String
    Public tbl_email As Recordset
    Public Retoure_PfadStr As String
    Public RetoureDaten As Retoure_Type
    Public XML_Zuordnungdaten(250) As XML_Zuordnung_Type           ' XML-Daten
    Public XML_Zuordnungdaten_Kunden(250) As XML_Zuordnung_Kunden_Type    ' XML-Daten
    Public Feste_Längen_Zuordnungdaten(250) As Feste_Längen_Zuordnung_Type      ' Feste Längen  Importzuordungen
    Public a_wert(250) As Integer                                                  ' Array enthält Anfangswert von Fester Längen
    Public e_wert(250) As Integer                                                  ' Array enthält Endwert von Feste Längen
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
    Public DPD_MPSEXPDATA_Pfad As String             '23.12.2003 für DPD Sendering DpdMpsexpdata.in 
    Public DPD_MPSEXPDATA_MailStr As String          '23.12.2003 für DPD Sendering DpdMpsexpdata.in Mail
    Public DPD_IGATEAVIS_AuswFlag As Integer
    Public DPD_IGATEAVIS_FTP_Flag As Integer
    Public DPD_IGATEAVIS_SMTP_Flag As Integer
    Public DPD_Depot_Exportdatei_AuswFlag As Integer
    Public DPD_Depot_Exportdatei_FTP_Flag As Integer
    Public DPD_Depot_Exportdatei_SMTP_Flag As Integer
    Public DPD_ScanExportdatei_AuswFlag As Integer
    Public DPD_ScanExportdatei_FTP_Flag As Integer
    Public DPD_ScanExportdatei_SMTP_Flag As Integer
    Public DPD_ScanExp_Pfad As String
    Public DPD_ScanExp_MailStr As String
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
    Public FTP_Put_Flag As Integer                             ' Neu Flag, um festzustellen, dass FTP_Put-Button verwendet wird
    Public FTP_Change_Flag As Integer
    Public Outlook_AuswFlag As Integer                              'Flage für Outlook-Eingaben
    Public Export_Outlook_AuswFlag As Integer                              'Flage für Outlook-Eingaben bei Export-Maske
    Public SMTP_AuswFlag As Integer                             'Flags für SMTP-Eingaben
    Public Export_SMTP_AuswFlag As Integer                             'Flags für SMTP-Eingaben bei Export-Maske
    Public Listen_Kopien As Integer                           ' Anzahl Kopien, die gedruckt werden.
    Public new_archivdatei_flag As Integer                     ' Flag, der anzeigt, dass neue Archivdatei angelegt wurde ==1 neue Archivdatei
    Public new_erfassungdatei_flag As Integer                  ' Flag, der anzeigt, dass neue Erfassungdatei angelegt wurde ==1 neue Erfassungdatei
    Public new_stammdatei_flag As Integer                  ' Flag, der anzeigt, dass Stammdatei verändert wurde ==1  
    Public Plz120_Str As String                               ' Plz120 (Postleitzahl bei Deutschlandweit-Versand)
    Public Pfad120_Str As String                               ' Pfad-120 (Holland-Alpha-Pfad bei Deutschlandweit-Versand)
    Public Taltetix_Bestellnummer As String                        ' Taltetix-Bestellnummer
    Public Nummern_Zuordnung_Flag As Integer                    ' Flag für Zuordnung von Etikettennummer aus Nummerntabelle
    Public Tagesdatum_Flag As Integer                        ' Flag, ob aktuelles Systemdatum oder Auftragsdatum
    Public Nicht_Archivieren_AuswFlag As Integer                   ' Flag, damit beim Dateneinlesen abgefragt werden kann, ob Daten ins Archiv nicht geschrieben werden sollen
    Public Archiv_Wechseln_Flagge As Integer            ' Flag, damit beim Dateneinlesen abgefragt werden kann, ob Archiv gewechselt werden soll
    Public Archiv_Beenden_Flagge As Integer            ' Flag, damit beim Dateneinlesen abgefragt werden kann, ob Archiv gewechselt werden soll    
    Public SQL_AuswStr_Archiv As String                       'SQL_AuswStr für Archiv
    Public Übergabeblatt_Flagge As Integer
    Public Übergabeblatt_Kopien As Integer
    Public Übergabeblatt_Kürzel As String
    Public Höherversicherungs_Flagge As Integer ' Flag () für Höherversicherung
    Public Höherversicherungs_Faxnummer_Depot As String ' Faxnummer, an die die Höherversicherung gefaxt wird, wenn kein Kunde die Höherversicherung hat
    Public hvs_ok_flag As Integer ' Flag, um festzustellen, dass Benutzer seine Eingabe des Höherversicherungsbetrags bestätigt hat.
    Public Mail_AuswFlag As Integer                    ' Flag von Mail_Aktuelles_Paket für Tab_Erf_Master
    Public iso_dpd_flag As Integer                     ' Flag für ISO-DPD-Konvertierung
    Public auftrag_sperren_flag As Integer             ' Flag, damit keine neuen Aufträge erstellt werden können
    Public paketpreis_flag As Integer                 ' Flag, der bei auto import den Inselzuschlag übergibt
    Public ext_sql_syntax_flag As Integer             ' Flag, um festzustellen, ob SQL-Abfrage von anderer Datei als geholt werden soll
    Public ext_dbseechanges_flag As Integer             ' Flag, um festzustellen, ob FRM6 (dbseechanges) extern noch einmal geöffnet werden kann
    Public archiv_sort_flag As Integer             ' Flag, um festzustellen, ob Archiv sortiert werden kann
    Public a_meldung_flag As Integer             ' Flag, um festzustellen, ob Archiv-Meldung erscheinen soll
    Public depotadresse_flag As Integer             ' Flag, um festzustellen, ob Adresse Depot übertragen wird, obwohl nicht ausgemustert wird
    Public export_nv_flag As Integer             ' Flag, um festzustellen, ob neue Version der Exportmaske geladen werden soll
    Public abhol_flag As Integer             ' Flag, um festzustellen, ob alle abhol-Zeilen doch ausgewertet werden sollen
    Public fortschrittsfenster_flag As Integer             ' Flag, um festzustellen, ob Fortschrittsfenster bei Mehrfacheingaben angezeigt werden soll
    Public dpd_check_gesanl_flag As Integer             ' Flag, um festzustellen, ob dpd-Check auf gesamt-Anl aktiv ist
    Public tr1_edit_flag As Integer             ' Flag, um festzustellen, ob Transport1 editiert wird
    Public del_auftraege_flag As Integer             ' Flag, um festzustellen, ob vor tt. gelöschte Aufträge gelöscht werden
    Public del_anztage As Integer             ' Anz Tage für das Löschen
    Public p_odbc_flag As Integer             ' Flag, um festzustellen, ob p_odbc-Programm gestartet ist
    Public p_odbc_connect As Integer             ' Flag, um festzustellen, ob p_odbc-Connect aktiv ist
    Public K_Uebernahme_Flagge(30) As Integer
    Public Waageeinstellungen_Flagge As Integer
    Public protokoll_pfad As String             ' Pfad für das Protokoll der letzten Aktions
    Public autoimp_pfad As String             ' Pfad für das Auto-Import-Protokoll
    Public Nachnahmepakete_Flagge As Integer             ' Flag, ob Pakete Nachnahmebetrag haben
    Public Expresspakete_Flagge As Integer             ' Flag, ob Pakete Expresspakete sind
    Public Gefahrgutpakete_Flagge As Integer             ' Flag, ob Gefahrgutpakete im Tagesabschluss an Depot geschickt werden  
    Public Fax_Erinnerung_Flagge As Integer             ' Flag, um festzustellen, ob Fax-Erinnerung an abweichenden Empfänger gesendet wird
    Public faxnummern_depot(2) As String
    Public Ueberspringen_Flagge As Integer             ' Flag, ob beim Dateneinlesen Fehler auftreten
    Public Rueckhol_Erinnerung_Flagge As Integer             ' Flag, um festzustellen, ob für Kunde mit TA_DEPOTRUECKHOLUNG ein Rückholauftrag am Folgetag fällig ist.
    Public Tagesabschluss_Dateien_Vorab_Flagge As Integer             ' Flag, um festzustellen, ob für Kunde mit TA_DATEIEN_VORAB Dateien vorab an die Depots geschickt werden sollen.
    Public depotfrei_str As String                             'ausgemusterter Depotabsender ist vorhanden in Variable Empfänger begleiten
    Public Textdatei_Trennzeichen As String                    ' wird verwendet, um verschiedene Trenner eingeben zu können
    Public Name_Frei1_Paketscheinart As String                         ' Name für Sperrbelegung SD
    Public Name_Frei2_Paketscheinart As String                         ' Name für Sperrbelegung SE
    Public pakart_nicht_erlaubt_v(5) As String
    Public ref_ftp_kopie_pfad As String             ' Pfad für die Referenzübertragung ohne Kundeninformation
    Public extraverzeichnis_ftp_export As String             '1.-Pfad-Extraverzeichnis DPD-Datei (DpdMpsexpdata.in) auf FTP
    Public serienmail_flag As Integer             ' Flag, um festzustellen, ob statt Einzelmail eine Serienmail geschickt wird
    Public Mail_Benachrichtigung_Flagge As Integer             ' Flag, um festzustellen, ob Mail-Benachrichtigung bei Abweichung gesendet wird
    Public Mail_Benachrichtigung_Str As String             ' Text für Mail-Benachrichtigung bei abweichende Kundendaten
    Public Tagesabschluss_Protokoll_Str As String             ' Protokolldatei bei Online-Tagesabschluss
    Public expressinternational_flag As Integer             ' Flag, um festzustellen, ob Expressart-Maske aktuelle Version ist und ob DROP OFF-Feld aufgefüllt werden soll
    Public archiv_mailadresse As String
    Public Mail_Depot_Abholung_Flagge As Integer             ' Flag, um festzustellen, ob Mail bei Abholung seit xx Tagen an Depot gesendet werden soll
    Public Tagesabschluss_Markieren_Flagge As Integer             ' Flag, um festzustellen, ob Detailauftrag beim Datenaustausch markiert (NEW_ITEM = 0) wird oder die NEW_ITEM-Markierung beibehält
    Public Tagesabschluss_Automatisch_Flag As Integer             ' Flag, um festzustellen, ob Tagesabschluss automatisch gesendet und vollständig ist
    Public Tagesabschluss_Erledigt_flag As Integer             ' Flag, um festzustellen, ob Tagesabschluss erledigt ist (automatische Tagesabschlusserkennung)
    Public entrümpeln_erledigt_flag As Integer             ' Flag, um festzustellen, ob Entrümpeln erledigt ist (automatische Tagesabschlusserkennung)
    Public terminauslieferung_flag As Integer             ' Flag, um festzustellen, ob Terminauslieferung bei Preisberechnung verwendet werden soll
    Public gesamt_anlieferung_flag As Integer             ' Flag, um festzustellen, ob Gesamtanlieferung bei Preisberechnung verwendet werden soll
    Public Programm_Gestartet_Flagge As Integer             ' Flag, um festzustellen, ob Programm in der Aufbauphase aufgerufen wird
    Public r_einlesen_tage As Integer
    Public exp_trennzeichen_str As String
    Public extra_auswahl_guid_nr As String
    Public extra_guid_nr As String
    Public Paket_ActPosition As Integer                       ' Enthält aktuellen Paketindex bei Auftragserfassung
    ''' <summary>
    ''' Upper bound 501 gives 502 slots, indices 0 to 501. ImpExp_Paketdaten, GGS_Posdaten,
    ''' H_GGS_Posdaten, Artikel_Posdaten and gewicht_einlese_v use the same literal bound, so
    ''' indices into them stay in step.
    ''' </summary>
    Public PaketDaten(501) As PosDatenStruct                ' Paketdaten
    Public ImpExp_Paketdaten(501) As PosDatenStruct
    Public Paketnummer_Auftrag As Int32 ' Aktuelle Paketnummer der aktuellen Lieferscheinnummer
    ''' <summary>
    ''' MAX_ANZ_PAKETE is 500 while the parcel arrays end at 501, so MAX_ANZ_PAKETE + 1 is still a
    ''' valid index. The arrays are sized with literals and do not follow a change of this constant.
    ''' </summary>
    Public Const MAX_ANZ_PAKETE = 500                     ' Maximale Anzahl Pakete
    Public weltpaket_max_gewicht_kg As String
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
    Public kexpfelder_v(50) As String
    ''' <summary>
    ''' Thirteen slots; the literal 12 equals MANDANT_MAX_FELDNR but is not tied to it.
    ''' </summary>
    Public K_AuswIndex(12) As Integer                    '' enthält die Feldnummern 1-25 aller auszuwählenden Felder
    Public K_DbankName As String                        ' Datenbankname  bei Interface-Kommunikation
    Public K_TabName As String                          ' Tabellenname bei Interface-Kommunikation
    Public K_ExternFlag As Integer                        ' flag, ob Datenbank außerhalb geöffnet werden soll
    Public K_SortName1 As String                        ' Externer Indexname 1 bei K_KundenEdit
    Public K_SortName2 As String                        ' Externer Indexname 2 bei K_KundenEdit
    Public K_ConnectStr As String                       ' Enthält Connectionstring 
    Public ExternCurrent As Connection                  ' Variable zur Aufnahme des Datenbank-Objektes 
    Public ADO_ExternCurrent As Connection
    Public K_Imp_Index(15) As Integer                     ' enthält Index für K_Imp_DbankNeu()
    Public K_Imp_DbankName As String                  ' enthält (neuen) Datenbankname für K_ImpExp_DbankNeu()
    Public K_Imp_TabName As String                    ' enthält (neuen) Tabellenname für K_ImpExp_TabNeu()
    Public K_Imp_Flag As Integer                        '  Zuweisungswert 1=Import, 0=kein Import
    Public K_Imp_ConnectStr As String                 ' enthält (neuen) ConnectionString für K_ImpExp_DbankNeu()
    Public K_Imp_Trennzeichen As String                 ' enthält (neues( Trennzeichen für K_Impexp_DbankNeu() 
    Public A_ExternFlag As Integer                        ' flag, ob Archiv-Datenbank außerhalb geöffnet werden soll
    Public A_ExternConnectStr As String                 ' Connectionstring für Archivdatenbank
    Public A_ExternSortName1 As String                  ' Externer Indexname 1 für Archiv bei WA_ABFRAGECLICK()
    Public A_ExternSortName2 As String                  ' Externer Indexname 2 für Archiv bei WA_ABFRAGECLICK()
    Public A_ExternDbankName As String                  ' Datenbankname für Archiv-Datenbank
    Public A_ExternTabName As String                    ' Tabellenname für Archiv-Datenbank
    Public ExternAnbindungDaten(100) As ExternAnbindungStruct ' enthält gespeicherte Daten für Mailkommunikation
    Public extern_auftrag_datenformat As String                  ' Zuordnung des Datenformats
    Public extern_auftrag_zeichensatz As String                  ' Zuordnung des Zeichensatzes
    Public extern_auftrag_trennzeichen As String                  ' Zuordnung des Feldtrennzeichens
    Public extern_auftrag_kopfzeilen As Integer                  ' Zuordnung, ob Kopfzeilen vorhanden sind
    Public extern_auftrag_mandantenkürzel As String                  ' Zuordnung des Mandantenkürzels
    Public extern_auftrag_paketdienst As String                  ' Paketdienst
    Public extern_auftrag_paketscheinart As String                  ' Zuordunng Paketscheinart
    Public extern_auftrag_service As String                  ' Zuordnung Service
    Public extern_auftrag_tabname As String                  ' enthält Tabellenname
    Public extern_auftrag_arbeitsplatz As String                  ' Zuordnung Arbeitsplatz
    Public extern_auftrag_inselzuschlag As String                  ' Expressfeld       (inselzuschlag für Export intern für Zulieferer)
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
    Public extern_auftrag_import_pfad As String ' enthält Importpfad
    Public extern_auftrag_zuordnung_v As String                  ' enthält lfd. Zuordnungszeilen in Variantform (natürlich müssen diese mit getvariant() und setvariant() bearbeitet werden
    Public extern_auftrag_guid_nr As String
    Public GGS_Posdaten(501) As GGVS_Type                   ' GGS-Informationen Paket
    ''' <summary>
    ''' MAX_GGS_INDEX is a separate constant with the same value 500. GGS_Posdaten ends at 501 and
    ''' does not grow with it.
    ''' </summary>
    Public Const MAX_GGS_INDEX = 500                    ' Anzahl der maximalen GGS-Referenzen pro Paket
    Public Gefahrgut_Gesamtpunkte As Double ' Enthält Gesamtpunkte aller Gefahrgut-Pakete eines Auftrages
    Public lq_erf_index As Integer                     ' spaltenindex der aktuellen Lieferscheinnummer 
    Public lq_feld_index As Integer
    Public lq_feld_str As String
    Public ggvs_vorhanden_flag As Integer                   ' 1 = ja,  0 = nein
    Public H_GGS_Posdaten(501) As GGVS_Type                  ' Gefahrgutdaten, Hilfsarray
    ''' <summary>
    ''' 502 parcels × 52 article slots = 26,104 elements of 13 strings each, all Nothing until
    ''' written. The second bound 51 is one above MAX_ARTIKEL_INDEX (50).
    ''' </summary>
    Public Artikel_Posdaten(501, 51) As Artikeldaten_Type        ' Artikeldaten für DPS-Office (Paketnummer, Referenznummern, Artikeltexte)
    Public H_Artikel_Posdaten(51) As Artikeldaten_Type
    Public Const MAX_ARTIKEL_INDEX = 50                  ' Maximale Anzahl Artikel-Indexe
    Public Const Max_Spalten_Pro_Feld = 50              ' Enthält maximale Spaltenanzahl pro festem Feld
    Public Paketshopdaten(10) As PaketshopType
    Public Paketshop_UserId As String
    Public Paketshop_Passwort As String
    Public paketshop_flag As Integer
    Public Login_Token_Str As String
    Public paketshop_gefunden_flagge As Integer
    Public paketshop_fehler_Str As String
    Public Paketshop_Adressen_Tooltip_Str As String
    Public Servicecode_Str As String
    Public Servicetext_Str As String
    Public Servicebeschreibung_Str As String
    Public Depot_Ldkz_Str As String
    Public auftrag_datenformat As String                  ' Zuordnung des Datenformats
    Public auftrag_zeichensatz As String                  ' Zuordnung des Zeichensatzes
    Public auftrag_trennzeichen As String                  ' Zuordnung des Feldtrennzeichens
    Public auftrag_kopfzeilen As Integer                  ' Zuordnung, ob Kopfzeilen vorhanden sind
    Public auftrag_semdatei As String                     ' Zuordnung Kennzeichen der Semaphoredatei
    Public auftrag_mandantenkürzel As String                  ' Zuordnung des Mandantenkürzels
    Public auftrag_paketdienst As String                  ' Paketdienst
    Public auftrag_paketscheinart As String                  ' Zuordunng Paketscheinart
    Public auftrag_service As String                  ' Zuordnung Service
    Public auftrag_tabname As String                  ' enthält Tabellenname
    Public auftrag_arbeitsplatz As String                  ' Zuordnung Arbeitsplatz
    Public auftrag_inselzuschlag As String                  ' Expressfeld       (inselzuschlag für Export intern für Zulieferer)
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
    Public auftrag_import_pfad As String ' enthält Importpfad
    Public auftrag_odbc_name As String ' enthält ODBC-Name
    ''' <summary>
    ''' Double here, while AuftragimpType.ODBC_Nummer holds the same value as text.
    ''' </summary>
    Public auftrag_odbc_nummer As Double ' enthält ODBC-Nummer
    Public auftrag_zuordnung_v As String                  ' enthält lfd. Zuordnungszeilen in Variantform (natürlich müssen diese mit getvariant() und setvariant() bearbeitet werden
    Public auftrag_import_index(250) As Integer
    Public anz_datensätze_importiert As Long
    Public anz_fehlerhafte_datensätze As Long
    Public Fehler_Str As String
    Public nicht_einlesen_fehler_str As String
    Public Info_Str As String
    Public Original_Land As String
    Public Original_Plz As String
    Public AuftragimpAuswDaten(50) As AuftragimpType    ' Datenstruktur zur Aufnahme der Auftrag-Importauswahl
    Public FehlerAuftragDaten As FehlerAuftragType       ' Fehlerhafte Auftragsdaten für Anzeige
    Public SMTP_Domainname_Str As String
    Public SMTP_Servername_Str As String
    Public SMTP_Serveradresse_Str As String
    Public SMTP_Serverport As Long
    Public SMTP_Versender_Str As String
    Public SMTP_Empfänger_Str As String
    Public SMTP_IP_Adresse As String
    Public SMTP_User_Name As String
    Public SMTP_User_Passwort As String
    Public AS_Hostname_Str As String   ' Adresse des FTP-Servers
    Public AS_UserID_Str As String   ' User-ID zur Anmeldung bei FTP-Server
    Public AS_Passwort_Str As String   ' Passwort zur Anmeldung bei FTP-Server
    Public AS_Verzeichnis_Str As String   ' Verzeichnis auf Server
    Public AS_AuswPfad As String                    ' Lokales Auswahlverzeichnis

    Public AS_Connect_Type As Integer               ' Passive Modus eingeschaltet
    Public AS_Transfer_Type As Integer
    Public AS_Firewall_Hostname_Str As String ' Adresse des FTP-Servers
    Public AS_Firewall_UserID_Str As String  ' User-ID zur Anmeldung bei FTP-Server
    Public AS_Firewall_Passwort_Str As String
    Public AS_Firewall_Port_Str As String
    Public AS_Firewall_Type_Str As String    ' Art der Firewall
    Public DepotExport_Hostname_Str As String ' Adresse des FTP-Servers
    Public DepotExport_UserID_Str As String  ' User-ID zur Anmeldung bei FTP-Server
    Public DepotExport_Passwort_Str As String
    Public DepotExport_FTP_Verzeichnis_Str As String
    Public DepotExport_Firewall_Hostname_Str As String
    Public DepotExport_Firewall_UserID_Str As String
    Public DepotExport_Firewall_Passwort_Str As String
    Public DepotExport_Firewall_Port_Str As String
    Public DepotExport_Firewall_Type_Str As String  ' Art der Firewall
    Public DepotExport_Connect_Type As Integer
    Public DepotExport_Transfer_Type As Integer
    Public DepotExport_Verzeichnis_Str As String
    Public DepotExport_Zusatzfeld_Str As String
    Public Waage_Flag As Integer                        ' Flag,ob Waage angeschlossen ist
    Public Waage_Name As String                 ' Welche Waage ist eingebunden
    Public Waage_Sendebefehl As String                 'Sendebefehl an die Waage in ASCII 
    Public Waage_Sendeabschluss1 As String             ' Abschluss bei Sendebefehl
    Public Waage_Sendeabschluss2 As String             ' zweiter Abschlussbefehl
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
    Public memento_flag As Integer
    Public quadato_quadato_flag As Integer                  ' flag kunde 1
    Public minedor_flag As Integer                  ' flag kunde 2
    Public awo_flag As Integer                  ' flag kunde 3
    Public selvavo_flag As Integer
    Public wellarel_flag As Integer
    Public ralteria_flag As Integer
    Public dalvovio_spezial1_flag As Integer             ' flag kunde 4
    Public dalvovio_spezial2_flag As Integer             ' flag kunde 4
    Public intact_spezial_flag As Integer             ' flag kunde 5
    Public garnovel_spezial_flag As Integer             ' flag kunde 6
    Public calsazo_spezial_flag As Integer             ' flag kunde 6
    Public elvolix_spezial_flag As Integer             ' flag kunde 7
    Public dorbevio_flag As Integer             ' flag kunde 8
    Public velrira_wunderlich_flag As Integer             ' flag kunde 9
    Public teldator_flag As Integer             ' flag kunde 10
    Public ipo_flag As Integer             ' flag kunde 11
    Public cynomex_quarenia_flag As Integer             ' flag kunde 12
    Public fentedor_flag As Integer             ' flag kunde 13
    Public zenrito_flag As Integer             ' flag kunde 14
    Public jck_flag As Integer             ' flag kunde 15
    Public valnovio_flag As Integer             ' flag kunde 16
    Public obmeria_flag As Integer             ' flag kunde 17
    Public eldetia_flag As Integer             ' flag kunde 18
    Public dorrevia_flag As Integer             ' flag kunde 19
    Public lormebex_flag As Integer             ' flag kunde 20
    Public pelvivik_flag As Integer             ' flag kunde 21
    Public zalnenex_flag As Integer             ' flag kunde 22
    Public fendato_flag As Integer             ' flag kunde 23
    Public nicol_flag As Integer             ' flag kunde 24
    Public nch_flag As Integer             ' flag kunde 25
    Public lorverix_flag As Integer             ' flag kunde 26
    Public belsaza_flag As Integer             ' flag kunde 27
    Public bhs_flag As Integer             ' flag kunde 28
    Public norvavio_flag As Integer             ' flag kunde 29
    Public beldefen_flag As Integer             ' flag kunde 30
    Public quavebex_flag As Integer             ' flag kunde 31
    Public evvatra_flag As Integer             ' flag kunde 32
    Public torrorio_flag As Integer             ' flag kunde 33
    Public sylara_flag As Integer             ' flag kunde 34
    Public nordemex_flag As Integer             ' flag kunde 35
    Public adi_flag As Integer             ' flag kunde 36
    Public torberen_flag As Integer             ' flag kunde 37
    Public elektro_quadeza_flag As Integer             ' flag kunde 37
    Public feuerwehrversand_flag As Integer             ' feuerwehrversand-flag
    Public scandatei_flag As Integer             ' scandatei-flag
    Public dordanix_center_flag As Integer             ' dordanix-center-flag
    Public bratalin_flag As Integer             ' bratalin-flag
    Public melvalix_flag As Integer             ' MelvaLix-flag
    Public quasator_flag As Integer             ' QuasaTor-flag
    Public budget_flag As Integer             ' Budget-flag
    Public mtg_flag As Integer             ' MTG-flag
    Public torsario_flag As Integer             ' Torsario-flag
    Public stk_flag As Integer             ' stk-flag
    Public zenbefen_flag As Integer             ' zenbefen-flag
    Public wela_flag As Integer             ' wela-flag
    Public lanmeza_flag As Integer             ' lanmeza-flag
    Public otg_flag As Integer             ' otg-flag
    Public torvinia_flag As Integer             ' torvinia-flag
    Public holiday_zenlalio_flag As Integer             ' holiday_zenlalio-flag
    Public belnoza_flag As Integer             ' belnoza_flag
    Public welsalix_zaldebex_flag As Integer             ' welsalix_zaldebex_flag
    Public alpha_flag As Integer                 ' alpha_flag
    Public telrovo_flag As Integer                 ' telrovo_flag
    Public bug_flag As Integer                 ' bug_flag
    Public wellatro_flag As Integer                 ' wellatro_flag
    Public g_obvozo_flag As Integer                 ' g_obvozo_flag
    Public schäfer_flag As Integer                 ' schäfer_flag
    Public cyvovan_flag As Integer                 ' cyvovan_flag
    Public mitatra_flag As Integer                  ' mitatra_flag
    Public mitatra_flag1 As Integer                  ' mitatra_flag1
    Public mitatra_flag2 As Integer                  ' mitatra_flag2
    Public mitatra_flag3 As Integer                  ' mitatra_flag3
    Public mitatra_flag4 As Integer                  ' mitatra_flag4
    Public mitatra_flag5 As Integer                  ' mitatra_flag5
    Public mitatra_flag6 As Integer                  ' mitatra_flag6
    Public mitatra_flag7 As Integer                  ' mitatra_flag7
    Public mitatra_flag8 As Integer                  ' mitatra_flag8
    Public mitatra_flag9 As Integer                  ' mitatra_flag9
    Public mitatra_flag10 As Integer                  ' mitatra_flag10
    Public ixdaria_flag As Integer                  ' ixdaria_flag
    Public alnoro_flag As Integer                  ' alnoro_flag
    Public elmerio_flag As Integer                  ' elmerio_flag
    Public raldevex_flag As Integer                  ' raldevex_flag
    Public soltaria_logistik_flag As Integer                  ' soltaria_logistik_flag
    Public taltetix_flag As Integer                  ' taltetix_flag
    Public etw_flag As Integer                  ' etw_flag
    Public zalveza_flag As Integer                  ' zalveza_flag
    Public jalvelin_flag As Integer                  ' jalvelin_flag
    Public draretro_flag As Integer                  ' draretro_flag
    Public telbetec_flag As Integer                  ' telbetec_flag
    Public selvazo_flag As Integer                  ' selvazo_flag
    Public solidus_spezial_flag As Integer                  ' solidus_spezial_flag
    Public quabefen_flag As Integer                  ' quabefen_flag
    Public quanotec_flag As Integer                  ' quanotec_flag
    Public norlerio_flag As Integer                  ' norlerio_flag
    Public elvolix_flag As Integer                  ' elvolix_flag
    Public abx_flag As Integer                  ' abx_flag
    Public synezo_flag As Integer                  ' synezo_flag
    Public elraria_flag As Integer                  ' elraria_flag
    Public welladex_flag As Integer                  ' welladex_flag
    Public zaldatec_flag As Integer                  ' zaldatec_flag
    Public pro_dalterex_flag As Integer                  ' pro_dalterex_flag
    Public plz_holland_flag As Integer                  ' plz_holland_flag
    Public pelvera_flag As Integer                  ' pelvera_flag
    Public elvivio_flag As Integer                  ' elvivio_flag
    Public evralin_flag As Integer                                  ' evralin_flag
    Public gardazo_flag As Integer                                  ' gardazo_flag
    Public valvivik_flag As Integer                                  ' valvivik_flag
    Public garvovan_flag As Integer                                  ' garvovan_flag
    Public a1_flag As Integer                                  ' a1_flag
    Public teldevel_flag As Integer                                  ' teldevel_flag
    Public ria_btr_flag As Integer                                  ' ria_btr_flag
    Public bmr_flag As Integer                                  ' bmr_flag
    Public renlelor_flag As Integer                                  ' renlelor_flag
    Public valnevex_flag As Integer                                  ' valnevex_flag
    Public velralor_flag As Integer                                  ' velralor_flag
    Public ralsaro_flag As Integer                                  ' ralsaro_flag
    Public ralsaro_fenster_flag As Integer                                  ' ralsaro_fenster_flag
    Public vortex_flag As Integer                                  ' vortex_flag
    Public fenvitor_flag As Integer                                  ' fenvitor_flag
    Public elbevio_flag As Integer                                  ' elbevio_flag
    Public ress_flag As Integer                                  ' ress_flag
    Public torlenor_flag As Integer                                  ' torlenor_flag
    Public ralleren_flag As Integer                                  ' ralleren_flag
    Public dralenor_flag As Integer                                  ' dralenor_flag
    Public lorvolio_flag As Integer                                  ' lorvolio_flag
    Public quavodex_flag As Integer                                  ' quavodex_flag
    Public cylanor_flag As Integer                                  ' cylanor_flag
    Public sellator_flag As Integer                                  ' sellator_flag
    Public schneider_flag As Integer                                  ' schneider_flag
    Public dranerio_flag As Integer                                  ' dranerio_flag
    Public fakir_flag As Integer                                  ' fakir_flag
    Public sydevel_flag As Integer                                  ' sydevel_flag
    Public dalleza_flag As Integer                                  ' dalleza_flag
    Public holland_alpha_flag As Integer                                  ' holland_alpha_flag
    Public ueber20_flag As Integer                                  ' ueber20_flag
    Public brareria_flag As Integer
    Public scan_frei1_flag As Integer
    Public fk_automotive_flag As Integer
    Public exp171_flag As Integer
    Public peldania_flag As Integer
    Public zalbevel_flag As Integer
    Public quaverel_flag As Integer
    Public kps_flag As Integer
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
    Public lbh_flag As Integer
    Public gewicht_aufteilen_flag As Integer
    Public expcsv_flag As Integer
    Public mitarex_flag As Integer
    Public daldano_flag As Integer
    Public bratalin2_flag As Integer
    Public dalnotro_flag As Integer
    Public mivinix_flag As Integer
    Public expmax_flag As Integer
    Public vbs_flag As Integer
    Public mail_depot_flag As Integer
    Public hero_flag As Integer
    Public dralenor2_flag As Integer
    Public gew130_flag As Integer
    Public lorvovel_flag As Integer
    Public zalrevel_flag As Integer
    Public lanrotix_flag As Integer
    Public melbevel_flag As Integer
    Public itos_flag As Integer
    Public tr1_flag As Integer
    Public tr2_flag As Integer
    Public tr2_171_flag As Integer
    Public eg_sat_flag As Integer
    Public dalnotro2_flag As Integer
    Public zalvovan1_flag As Integer
    Public zalvovan2_flag As Integer
    Public cylarel_flag As Integer
    Public drarario_flag As Integer
    Public prilanix_flag As Integer
    Public bratalin3_flag As Integer
    Public evvirex_flag As Integer
    Public galsalin_flag As Integer
    Public belralor_flag As Integer
    Public zendetor_flag As Integer
    Public galsalin2_flag As Integer
    Public sharp_flag As Integer
    Public ralvirex_flag As Integer
    Public zenlalio_systeme_flag As Integer
    Public lck_flag As Integer
    Public metu_flag As Integer
    Public caltara_flag As Integer
    Public pts_flag As Integer
    Public bunny_flag As Integer
    Public pts2_flag As Integer
    Public obratro_flag As Integer
    Public wk_flag As Integer
    Public melbera_schneider_flag As Integer
    Public nippon_flag As Integer
    Public rc_flag As Integer
    Public fk_automotive2_flag As Integer
    Public pelvobex_flag As Integer
    Public lang_flag As Integer
    Public scan_exp_flag As Integer
    Public jalrilin_flag As Integer
    Public valnoria_flag As Integer
    Public scan_exp171_flag As Integer
    Public tellarel_flag As Integer
    Public vundv_flag As Integer
    Public norbezo_flag As Integer
    Public galverix_flag As Integer
    Public zalsarex_flag As Integer
    Public pdf_171_flag As Integer
    Public drasara_flag As Integer
    Public vbh_flag As Integer
    Public obrotia_flag As Integer
    Public mpsexpverz_flag As Integer
    Public cyvitro_flag As Integer
    Public vbh2_flag As Integer
    Public norriro_flag As Integer
    Public wkn_flag As Integer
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
    Public elratra_flag As Integer
    Public dormerio_flag As Integer
    Public evteno_flag As Integer
    Public solsaza_flag As Integer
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
    Public vundv2_flag As Integer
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
    Public vbh_fehler_guid_v(10) As String
    Public vbh_fehler_meldung_v(10) As String
    Public vbh_fehler_index As Integer
    Public vbh_reparatur_index As Integer
    Public vbh_fehler_edit_flag As Integer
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
    Public vbh_automatisch_flag As Integer
    Public quatanex_fehler_flagge As Integer
    Public quatanex_ändern_flagge As Integer
    Public gewwaage_flag As Integer
    Public fk_zaehler As Long
    Public dpd101_extern_anbindung_flag As Integer
    Public zweitimport_flag As Integer
    Public scanfrei1_mandant_v(20) As String
    Public Mitarbeiter_Kürzel As String
    Public Bearbeiter_Kürzel As String                  ' Bearbeiter-Kürzel von Auftragsbearbeiter  
    Public delisprint_pakart As Integer                          ' Flag, ob bei der Delispickup-Auswahl automatisch eine Abholpaketart ermittelt werden soll.
    Public delisprint_kleinp_flag As Integer                       ' Flag, ob Paket ein Kleinpaket sein soll.
    Public delisprint_express_str As String                        ' Flag, ob Paket ein ein Expresspaket ist. Übergabe-Expresspartart
    Public express_einlese_str As String
    Public gewicht_einlese_v(501) As String
    Public gls_pakart As Integer                          ' Flag, ob bei der GLS-Internet-Auswahl automatisch eine Abholpaketart ermittelt werden soll.
    Public gls_kleinp_flag As Integer                       ' Flag, ob Paket ein Kleinpaket sein soll.
    Public gls_express_str As String                        ' Flag, ob Paket ein ein Expresspaket ist. Übergabe-Expresspartart
    Public anz_mitarex_pakete As Long
    Public vbh_np_flag As Integer
    ''' <summary>
    ''' Holds Date.MinValue until assigned.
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
    Public Const Max_Anzahl_Standardtextzeilen_Seite1 = 45
    Public Const Max_Anzahl_Standardtextzeilen_Seite2 = 65
    Public Priviren_GUID_IdentStr As String
    Public Evteno_Kartonvolumen As String
    Public Evteno_Gewicht As String
    Public Evteno_Auftragnummer As String
    Public Symerix_Hostname_Str As String  ' Adresse des FTP-Servers
    Public Symerix_UserID_Str As String   ' User-ID zur Anmeldung bei FTP-Server
    Public Symerix_Passwort_Str As String   ' Passwort zur Anmeldung bei FTP-Server
    Public Symerix_Account_Str As String                    ' Account für Anmeldung bei FTP-Server
    Public Symerix_Connect_Type As Integer               ' Passive Modus eingeschaltet
    Public Symerix_Transfer_Type As Integer
    Public Symerix_Firewall_Hostname_Str As String  ' Adresse des FTP-Servers
    Public Symerix_Firewall_UserID_Str As String   ' User-ID zur Anmeldung bei FTP-Server
    Public Symerix_Firewall_Passwort_Str As String   ' Passwort zur Anmeldung bei FTP-Server
    Public Symerix_Firewall_Port_Str As String
    Public Symerix_Firewall_Type_Str As String    ' Art der Firewall
    Public Symerix_FTP_Verzeichnis_Str As String                    ' Zu wechselndes Verzeichnis auf Server
    Public LCodeDaten(100) As LCodeType               ' Daten von Finish-Paketen       'LCode enthält LCode  ISO_Land enthält Ländernamen
    Public ISK_LCodeDaten(200) As ISK_LCodeType                     ' Array enthält alle ISK-LCodes für InterShopKauf-Datenschnittstelle
    Public ISO_CodeDaten(250) As ISO_CodeType                       ' Array enthält alle ISO-Codes
    Public Normal_Pakete, P_Letter, Unfrei_Pakete, Nachnahme_Pakete, Austausch_Pakete, Rückhol_Pakete, Reifen_Pakete, DPDMail_Pakete As Long
    Public Service_Gesamt_Pakete, Kein_Preis_Pakete, Express8_Pakete, Express10_Pakete, Express12_Pakete, Express18_Pakete, Samstag12_Pakete As Long
    Public Express_International_Pakete, Express_Guarantee_Pakete As Long
    Public Express8_Nachnahme_Pakete, Express10_Nachnahme_Pakete, Express12_Nachnahme_Pakete, Express18_Nachnahme_Pakete, Samstag12_Nachnahme_Pakete As Long
    Public Kleinpakete As Long
    Public Normal_Preis, ParcelLetter_Preis, Unfrei_Preis, Nachnahme_Preis, Austausch_Preis, Rückhol_Preis, DPDMail_Preis, Reifen_Preis As Double
    Public Express8_Preis, Express10_Preis, Express12_Preis, Express18_Preis, Samstag12_Preis As Double
    Public Express8_Nachnahme_Preis, Express10_Nachnahme_Preis, Express12_Nachnahme_Preis, Express18_Nachnahme_Preis, Samstag12_Nachnahme_Preis As Double
    Public ExpressInternational_Preis, ExpressGuarantee_Preis, Service_Gesamt_Preis As Double
    Public Hermes_Express8_Pakete, Hermes_Express10_Pakete, Hermes_Express12_Pakete, Hermes_Abenddienst_Pakete, Hermes_Abhol_Pakete As Long
    Public Hermes_Express8_Preis, Hermes_Express10_Preis, Hermes_Express12_Preis, Hermes_Abenddienst_Preis, Hermes_Abhol_Preis As Double
    Public OPEXX_Express8_Pakete, OPEXX_Express9_Pakete, OPEXX_Express10_Pakete, OPEXX_Express11_Pakete, OPEXX_Express12_Pakete, OPEXX_Express14_Pakete, OPEXX_Express_International_Pakete As Long
    Public OPEXX_Express8_Preis, OPEXX_Express9_Preis, OPEXX_Express10_Preis, OPEXX_Express11_Preis, OPEXX_Express12_Preis, OPEXX_Express14_Preis, OPEXX_Express_International_Preis As Double
    Public Transoflex_Express8_Pakete, Transoflex_Express10_Pakete, Transoflex_Express12_Pakete, Transoflex_Abenddienst_Pakete, Transoflex_Abhol_Pakete As Long
    Public Transoflex_Express8_Preis, Transoflex_Express10_Preis, Transoflex_Express12_Preis, Transoflex_Abenddienst_Preis, Transoflex_Abhol_Preis As Double
    Public GesSendung_Str, GesPakete_Str, GesGewicht_Str, GesPreis_Str As String
    Public tbl_statistik As New Recordset
    Public statistik_auswahl_flagge As Integer
    Public WeitereStat_v(9) As String
    Public WeitereFeldname As String
    Public WeltuhrDaten(100) As UhrType                     ' Weltuhrzeit
    ''' <summary>
    ''' These equal the Win32 MessageBox values. YES below has the same value as IDYES.
    ''' </summary>
    Public Const MB_OK As Integer = 0
    Public Const MB_YESNO As Integer = 4
    Public Const IDYES As Integer = 6
    Public Const IDNO As Integer = 7
    Public Const DEFAULTDRIVER = "SQL Server"
    Public Const MODAL As Integer = 1
    Public Const HOURGLASS As Integer = 11
    Public Const DEFAULT_MOUSE As Integer = 0

    Public Const YES As Integer = 6
    Public Const MSGBOX_TYPE As Integer = 308

    ''' <summary>
    ''' These match the text Boolean.ToString produces. Comparisons with them are case-sensitive
    ''' unless the caller converts the case.
    ''' </summary>
    Public Const TRUE_ST As String = "True"
    Public Const FALSE_ST As String = "False"
    Public Const EOF_ERR As Integer = 626
    Public FBM As String
    Public FAddNewFlag As Integer
    Public FEditFlag As Integer
    Public hLlJob As Integer
    Public nLanguage As Integer
    Private vbFromUnicode As VbStrConv

    ''' <summary>
    ''' Declare resolves PK_Exchange.dll at the first call, not at startup, so a missing DLL shows
    ''' up as DllNotFoundException at that call. Strings are marshalled as ANSI.
    ''' </summary>
    Declare Function Get_PK_String_FL Lib "PK_Exchange.dll" (ByVal Lieferscheinnummer As String) As String

    ' Declarations für externe API-Funktionen und -Typen
    ' sonst eignen sich diese nicht für die direkte Ausführung mit VB
    ' insb. die Win32-Typen sind mit einem nachgestellten W statt A
    '

    Declare Function CoCreateGuid& Lib "OLE32.dll" (ByVal guid As tGUID)
    Declare Function StringFromGUID2& Lib "OLE32.dll" (ByVal guid As tGUID, ByVal lpszString$, ByVal lMax&)

    Declare Function ShellExecute& Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Long, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Long)

    Declare Function WinHelp& Lib "user32" Alias "WinHelpA" (ByVal hWnd As Long, ByVal lpHelpFile As String, ByVal wCommand As Long, ByVal dwData As Long)

    'Function zum Konvertieren von ANSI nach OEM
    Declare Function CharToOem& Lib "user32" Alias "CharToOemA" (ByVal lpszSrc As String, ByVal lpszDst As String)
    ''' <summary>
    ''' For both CharToOem and OemToChar, the destination string must be at least as long as the
    ''' source, because the API writes into it.
    ''' </summary>
    Declare Function OemToChar& Lib "user32" Alias "OemToCharA" (ByVal lpszSrc As String, ByVal lpszDst As String)

    'Funktionen zum Ermitteln von System-Ordnern
    Declare Function GetWindowsDirectory& Lib "Kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long)
    Declare Function GetSystemDirectory& Lib "Kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long)

    Declare Function URLDownloadToFile Lib "urlmon.dll" Alias "URLDownloadToFileA" (ByVal pCaller As Long, ByVal szURL As String, ByVal szFileName As String, ByVal dwReserved As Long, ByVal lpfnCB As Long) As Long
    ''' <summary>
    ''' Removes a cached copy of a URL so that a later URLDownloadToFile for it is not served from
    ''' the cache.
    ''' </summary>
    Declare Function DeleteUrlCacheEntry Lib "Wininet.dll" Alias "DeleteUrlCacheEntryA" (ByVal lpszUrlName As String) As Long

    ''' <summary>
    ''' Declare without Unicode or Auto marshals strings as ANSI, and the A entry points read and
    ''' write the file in the system code page; characters outside it are lost. nSize counts the
    ''' terminating zero, so a buffer of 256 holds at most 255 characters.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "Kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function WritePrivateProfileString Lib "Kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Private Declare Function CloseHandle Lib "Kernel32" Alias "CloseHandle" (ByVal hObject As Long) As Long
    Private Declare Function GetExitCodeProcess Lib "Kernel32" Alias "GetExitCodeProcess" (ByVal hProcess As Long, lpExitCode As Long) As Long
    Private Declare Function OpenProcess Lib "Kernel32" Alias "OpenProcess" (ByVal dwDesiredAccess As Long, ByVal bInheritHandle As Long, ByVal dwProcessId As Long) As Long
    Private Declare Function CreateToolhelpSnapshot Lib "Kernel32" Alias "CreateToolhelp32Snapshot" (ByVal lFlgas As Long, ByVal lProcessID As Long) As Long
    Private Declare Function ProcessFirst Lib "Kernel32" Alias "Process32First" (ByVal hSnapshot As Long, ByRef uProcess As PROCESSENTRY32) As Long
    Private Declare Function ProcessNext Lib "Kernel32" Alias "Process32Next" (ByVal hSnapshot As Long, ByRef uProcess As PROCESSENTRY32) As Long
    Private Declare Sub CloseHandle2 Lib "Kernel32" Alias "CloseHandle" (ByVal hPass As Long)
    ''' <summary>
    ''' Snapshot flag for the process list only.
    ''' </summary>
    Private Const TH32CS_SNAPPROCESS As Long = 2&
    Private Const MAX_PATH As Long = 260&
    ''' <summary>
    ''' Receives one entry from Process32First and Process32Next, in the native layout: 32-bit
    ''' fields, a pointer-sized heap ID and the name inline in MAX_PATH characters.
    ''' </summary>
    Private Structure PROCESSENTRY32
        Dim dwSize As Integer
        Dim cntUsage As Integer
        Dim th32ProcessID As Integer
        Dim th32DefaultHeapID As IntPtr
        Dim th32ModuleID As Integer
        Dim cntThreads As Integer
        Dim th32ParentProcessID As Integer
        Dim pcPriClassBase As Integer
        Dim dwflags As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> Dim szexeFile As String
    End Structure

    Public Declare Function CreateEllipticRgn Lib "gdi32" (ByVal X1 As Long, ByVal Y1 As Long, ByVal X2 As Long, ByVal Y2 As Long) As Long
    Public Declare Function CreatePolygonRgn Lib "gdi32" (lpPoint As PointAPI, ByVal nCount As Long, ByVal nPolyFillMode As Long) As Long
    Public Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Long, ByVal Y1 As Long, ByVal X2 As Long, ByVal Y2 As Long, ByVal X3 As Long, ByVal Y3 As Long) As Long
    Public Declare Function CombineRgn Lib "gdi32" (ByVal hDestRgn As Long, ByVal hSrcRgn1 As Long, ByVal hSrcRgn2 As Long, ByVal nCombineMode As Long) As Long
    Public Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Long, ByVal hRgn As Long, ByVal bRedraw As Long) As Long
    Public Declare Function ReleaseCapture Lib "user32" () As Long
    ''' <summary>
    ''' Point for CreatePolygonRgn; Integer is 32 bits in VB.NET.
    ''' </summary>
    Public Structure PointAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure
    Public Declare Function InternetOpenA Lib "wininet.dll" (ByVal sAgent As String, ByVal lAccessType As Long, ByVal sProxyName As String, ByVal sProxyBypass As String, ByVal lFlags As Long) As Long
    Public Declare Function InternetOpenUrlA Lib "wininet.dll" (ByVal hInternetSession As Long, ByVal lpszUrl As String, ByVal lpszHeaders As String, ByVal dwHeadersLength As Long, ByVal dwflags As Long, ByVal dwContext As Long) As Long
    Public Declare Function InternetReadFile Lib "wininet.dll" (ByVal hFile As Long, ByVal lpBuffer As String, ByVal dwNumberOfBytesToRead As Long, ByVal lpNumberofBytesRead As Long) As Long
    Public Declare Function InternetCloseHandle Lib "wininet.dll" (ByVal hInet As Long) As Long
    Public Declare Function HideCaret Lib "user32" (ByVal hWnd As Long) As Long
    Public Declare Function ShowCaret Lib "user32" (ByVal hWnd As Long) As Long

    ''' <summary>
    ''' Holds only a reference to a byte array. CreateOID does not use it; it builds its ID from
    ''' System.Guid.
    ''' </summary>
    Structure tGUID
        Dim bytes() As Byte
    End Structure

    ' Prüft, ob im aktuellen Startverzeichnis die Datei DATENPFAD.TXT vorhanden ist.
    ' Falls ja, wird der Datenpfad daraus übernommen und der Standard-Datenpfad überschrieben.

    Public Sub Check_Datenpfad()
        ' Reads the data folder from datenpfad.txt in the program folder (actpfad), not in
        ' datenpfad. Only the first line is used, untrimmed. A missing file is silent and leaves
        ' datenpfad unchanged.
        Dim pfad_str As String
        Dim s_str As String
        Dim tfile As StreamReader

        Try

            ' The backslash test reads the last character of actpfad, so actpfad must not be
            ' empty; Mid with start 0 raises an error that ends in the message box below. Example:
            ' C:\Prog and C:\Prog\ both give C:\Prog\datenpfad.txt.
            If Mid(actpfad, Len(actpfad), 1) <> "\" Then
                pfad_str = actpfad & "\datenpfad.txt"
            Else
                pfad_str = actpfad & "datenpfad.txt"
            End If


            ' Open the file to read from.
            tfile = File.OpenText(pfad_str)
            ' ReadLine returns Nothing for an empty file, so an empty datenpfad.txt sets datenpfad
            ' to Nothing instead of keeping the default.
            s_str = tfile.ReadLine           ' 1. actual data name is stored in 1. line
            datenpfad = s_str
            tfile.Close()

        Catch exception As FileNotFoundException

        Catch exception As Exception
            ' Any other failure, such as a missing folder, is shown but not raised again, so Main
            ' carries on.
            MessageBox.Show(exception.Message, "Fehler / Funktion Check_Datenpfad")
        End Try
    End Sub

    ''' <summary>
    ''' Only the presence of usb_stick.txt in the program folder matters; its content is never read.
    ''' The flag is reset to 0 first, so it is 1 only if the file could be opened during this call.
    ''' A file that exists but cannot be opened leaves 0 and shows a message.
    ''' </summary>
    Public Sub Check_USB_Stick()
        Dim pfad_str As String
        Dim tfile As StreamReader

        Try
            usb_stick_flag = 0

            If Mid(actpfad, Len(actpfad), 1) <> "\" Then
                pfad_str = actpfad & "\usb_stick.txt"
            Else
                pfad_str = actpfad & "usb_stick.txt"
            End If

            ' Open the file to read from.
            tfile = File.OpenText(pfad_str)
            ' Set right after a successful open; the file content is never read.
            usb_stick_flag = 1
            tfile.Close()

        Catch exception As FileNotFoundException

        Catch exception As Exception
            MessageBox.Show(exception.Message, "Fehler / Funktion Check_USB_Stick")
        End Try
    End Sub

    ''' <summary>
    ''' Returns "" when wartung.txt in the program folder is missing or empty, or when its first
    ''' line is only spaces. Otherwise it returns a path under actpfad. An empty file gives ""
    ''' because ReadLine yields Nothing and Trim of Nothing is "".
    ''' </summary>
    Public Function Check_Wartungsflagge() As String

        Dim wartung_datei As String
        Dim wartungsdatei_str As String
        Dim Datei_str As String
        Check_Wartungsflagge = ""
        wartungsdatei_str = ""
        Dim Line As String
        Dim tfile As StreamReader

        Try
            If Mid(actpfad, Len(actpfad), 1) <> "\" Then
                wartung_datei = actpfad & "\wartung.txt"
            Else
                wartung_datei = actpfad & "wartung.txt"
            End If


            Datei_str = ""
            ' Open the file to read from.
            tfile = File.OpenText(wartung_datei)
            Line = tfile.ReadLine           ' 1. actual data name is stored in 1. line

            ' Only whether the first line holds non-blank text decides the result.
            If Len(Trim(Line)) > 0 Then
                If Mid(actpfad, Len(actpfad), 1) <> "\" Then
                    wartungsdatei_str = actpfad & "\" & Datei_str
                Else
                    wartungsdatei_str = actpfad & Datei_str
                End If

            End If
            tfile.Close()
            ' Assigned only when no exception occurred; both Catch paths return "".
            Check_Wartungsflagge = wartungsdatei_str
        Catch exception As FileNotFoundException

        Catch exception As Exception
            MessageBox.Show(exception.Message, "Fehler / Funktion Check_Wartungsflagge")
        End Try
    End Function
    ''' <summary>
    ''' Sets Programm_Gestartet_Flagge to -1 only if the key Programm_Gestartet in section START of
    ''' multi_pdp.ini reads TRUE, in any letter case. Any other value, a missing key or a missing
    ''' file leaves 0. The file is looked for in the Windows folder unless pfad_ini_datei is set.
    ''' </summary>
    Public Sub Load_Programm_Gestartet_Flagge()
        Dim ini_datei_str As String
        Dim sData As String
        Dim valueRet As Long
        Dim value_str As String
        Dim ini_pfad As String
        Dim tfile As StreamReader

        Try
            Programm_Gestartet_Flagge = 0
            ' If windir is not set, GetEnvironmentVariable returns Nothing and the path becomes
            ' "\multi_pdp.ini" at the root of the current drive.
            ini_pfad = Environment.GetEnvironmentVariable("windir")
            ini_datei_str = ini_pfad & "\multi_pdp.ini"
            ' pfad_ini_datei works with or without a trailing backslash; both forms lead to the
            ' same ...\multi_pdp.ini.
            If Len(pfad_ini_datei) > 0 Then
                If Mid(pfad_ini_datei, Len(pfad_ini_datei), 1) <> "\" Then
                    ini_datei_str = pfad_ini_datei & "\multi_pdp.ini"
                Else
                    ini_datei_str = pfad_ini_datei & "multi_pdp.ini"
                End If
            End If
            ' Open the file to read from.
            tfile = File.OpenText(ini_datei_str)
            tfile.Close()
            '*** Auslesen eines Key-Wertes aus einer Section
            ini_pfad = Space(256)
            ' The empty default means a missing key gives an empty value, so the flag stays 0.
            valueRet = GetPrivateProfileString("START", "Programm_Gestartet", "", ini_pfad, 256, ini_datei_str)
            sData = Trim(ini_pfad)
            ' Drops the last character left after trimming. If the trimmed text is empty, the
            ' length becomes -1, which Mid rejects with an error. That error reaches the general
            ' handler and shows a message box, and the flag stays 0.
            value_str = Mid(sData, 1, Len(sData) - 1)
            If Len(value_str) > 0 Then
                ' -1 is the Integer value of True.
                If UCase(value_str) = "TRUE" Then
                    Programm_Gestartet_Flagge = -1
                End If
            End If
        Catch exception As FileNotFoundException

        Catch exception As Exception
            MessageBox.Show(exception.Message, "Fehler / Funktion Load_Programm_Gestartet_Flagge")
        End Try

    End Sub


    ''' <summary>
    ''' Returns -1 when the executable name of any running process contains sFileName, ignoring
    ''' case; otherwise it returns 0. The match is on a substring, so pdp.exe also matches
    ''' multi_pdp.exe. Because of On Error Resume Next a failing call does not raise; the result is
    ''' then 0 unless a match was already found.
    ''' </summary>
    Function IsEXERunning(ByVal sFileName As String) As Long
        ' Ermittelt, ob .EXE sFileName im System läuft - dies geschieht anhand des Namens des EXE - auch unsichtbar oder als NT-Service
        ' Funktioniert auf Win-95 und Windows NT

        On Error Resume Next
        Dim hSnapshot As Long
        Dim lRetVal As Long
        Dim uProcess As PROCESSENTRY32

        ' Initialisierungen für API-Call
        uProcess.szexeFile = Space(MAX_PATH)

        ' Snapshot und Prozess-Entry besorgen...
        hSnapshot = CreateToolhelpSnapshot(TH32CS_SNAPPROCESS, 0&)
        ' A zero handle means no snapshot was taken. The result then stays 0 and there is nothing
        ' to close.
        If hSnapshot <> 0 Then
            ' dwSize must be set before Process32First, which checks it against the structure size
            ' it expects.
            uProcess.dwSize = Marshal.SizeOf(uProcess)
            lRetVal = ProcessFirst(hSnapshot, uProcess)

            Do While lRetVal <> 0
                If InStr(LCase(uProcess.szexeFile), LCase(sFileName)) > 0 Then
                    IsEXERunning = -1
                    ' Exit Do leaves the loop but still reaches the CloseHandle2 call below, so
                    ' the snapshot handle is released whether or not a match was found.
                    Exit Do
                Else
                    lRetVal = ProcessNext(hSnapshot, uProcess)
                End If
            Loop

            ' Snapshot zurückgeben.
            CloseHandle2(hSnapshot)
        End If
    End Function



    ' Prüft, ob im Datenpfad die Datei PSort.CONF vorhanden ist.
    ' Dort steht ein Array von Feldnamen. Die Sortierung von Listen wird
    ' zu jeder weiteren Sortierung beibehalten. Das Prinzip wurde eingeführt,
    ' um z.B. die Listen immer nach Kunden-Nummer statt nach Kunden-Name zu sortieren.
    Public Sub Load_PSort_Conf()
        ' Reads psort.txt from the program folder and takes its first line as P_SortAuswStr, as it
        ' stands. A missing file keeps the current value. An empty file sets the value to Nothing,
        ' because ReadLine returns Nothing.
        Dim pfad_str As String
        Dim s_str As String
        Dim tfile As StreamReader

        Try
            If Mid(actpfad, Len(actpfad), 1) <> "\" Then
                pfad_str = actpfad & "\psort.txt"
            Else
                pfad_str = actpfad & "psort.txt"
            End If

            ' Open the file to read from.
            tfile = File.OpenText(pfad_str)
            s_str = tfile.ReadLine           ' 1. actual data name is stored in 1. line
            P_SortAuswStr = s_str                ' sortvariable initialisieren
            tfile.Close()

        Catch exception As FileNotFoundException

        Catch exception As Exception
            MessageBox.Show(exception.Message, "Fehler / Funktion Load_PSort_Conf")
        End Try
    End Sub

    ' .def Function SetKey(Number As Long, nLen As Integer) As String
    ' .ref Funktionsname=SetKey\Rueckgabe=String
    ' .brief Diese Funktion wandelt einen laufenden Zunessierungsdatensatz um auf einen 10-stelligen ASCII-String, der als Schlüsselwert u.v.p. dient
    ' .account test

    Function SetKey(ByVal Number As Long, ByVal nLen As Integer) As String
        ' Left-pads the decimal text of Number with zeros up to nLen characters. Example:
        ' SetKey(42, 6) = "000042". Longer numbers come back whole and are never cut:
        ' SetKey(1234567, 4) = "1234567". Zeros go in front of a minus sign: SetKey(-5, 4) =
        ' "00-5". An nLen of 0 or less returns the plain number.
        On Error Resume Next

        Dim s As String

        ' Key u.v.p. ansetzen
        s = CStr(Number)
        While Len(s) < nLen
            s = "0" & s
        End While
        Return s

    End Function

    ' .def Sub SetHourGlass(f As Form)
    ' .ref Funktionsname=SetHourGlass
    ' .params_instack f Form-Code des Formulars, in dessen Zusammenhang die Sanduhr angezeigt werden soll
    ' .account test
    '
    ' 27.09.2006 Mousecursor in VB.NET
    Public Sub SetHourGlass(ByVal f As Form)
        ' The wait cursor stays until ResetMouse is called for the same form, so every exit path
        ' of the caller, error handlers included, must reset it.
        f.Cursor = Cursors.WaitCursor
    End Sub

    ' .def Sub ResetMouse(f As Form)
    ' .ref Funktionsname=ResetMouse
    ' .brief Setzt den Mauspointer wieder auf den Pfeil, d.h. DEFAULT_MOUSE
    ' .params_instack f Form-Code des Formulars, in dessen Zusammenhang die Sanduhr angezeigt werden soll
    ' .account test
    Public Sub ResetMouse(ByVal f As Form)
        f.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on its UI thread, for example for the
    ''' clipboard, drag and drop and common dialogs.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        Try
            Dim i As Integer
            i = 0
            ' Sets all 101 entries, indices 0 to act_v_nummer, to empty strings instead of
            ' Nothing. The loop bound act_v_nummer (100) equals the upper bound of WeltuhrDaten.
            ' Raising the constant without enlarging the array makes the loop run past the end and
            ' land in the Catch below.
            Do
                WeltuhrDaten(i).Stadt = ""
                WeltuhrDaten(i).Zeitunterschied_Stunden = ""
                i = i + 1
            Loop Until i > act_v_nummer

            ' Entry 0 is the only city preset. The offset is a signed whole number of hours stored
            ' as text.
            WeltuhrDaten(0).Stadt = "New York"
            WeltuhrDaten(0).Zeitunterschied_Stunden = "-6"



            'Arrays erster Einsprung
            monat_name(0) = "Januar"
            ' Month names are zero-based: index 0, set just above, is January and 11 is December.
            ' Slot 12 of monat_name stays Nothing, so a month number from 1 to 12 must be reduced
            ' by one.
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
            ' Weekday names run from 1 = Monday to 7 = Sunday, with index 0 left empty. Neither
            ' Date.DayOfWeek (Sunday = 0) nor Weekday with its default first day (Sunday = 1) fits
            ' this layout without conversion.
            Wochentag_v(0) = ""
            Wochentag_v(1) = "Montag"
            Wochentag_v(2) = "Dienstag"
            Wochentag_v(3) = "Mittwoch"
            Wochentag_v(4) = "Donnerstag"
            Wochentag_v(5) = "Freitag"
            Wochentag_v(6) = "Samstag"
            Wochentag_v(7) = "Sonntag"
            Mandant_Heimatland_Ldkz = "DE"
            ActAuswOption = 0
            P_SortAuswStr = ""
            ' Here -1 means on, the Integer value of True. Other flags in this module, such as
            ' usb_stick_flag, use 1 instead, so test these flags against 0 rather than against a
            ' fixed on-value.
            Blanko_Option_Flag = -1
            fk_zaehler = 0

            vbh_automatisch_flag = 0
            quatanex_ändern_flagge = 0
            ' The order matters. actpfad must be set before Check_Datenpfad, because that method
            ' builds its file name from actpfad. datenpfad gets actpfad as its default, so a
            ' missing datenpfad.txt still leaves a folder in place. actpfad is the folder of the
            ' executing assembly, not the working directory.
            actpfad = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            datenpfad = actpfad
            Check_Datenpfad()
            ' Runs after the data path is settled and before the window is created, so
            ' Paketverfolgung_Link already holds its final value when Application.Run starts.
            CommandLineAuswerten()
            ' Application.Run blocks until the main window closes, so the assignment below runs
            ' only at shutdown. While the program runs, WebForm is still the instance its own New
            ' created when the module started, and that is a different object from the default
            ' form instance shown here.
            Application.Run(My.Forms.DPD_WebForm)
            WebForm = My.Forms.DPD_WebForm

        Catch exception As Exception
            ' An exception from the preparation above, or one that propagates out of
            ' Application.Run, ends here with a message. Main then returns and the program ends.
            MessageBox.Show(exception.Message, "Funktion (Main / Startup)")
        End Try
    End Sub

    ''' <summary>
    ''' Cleans one field value in this order: removes every semicolon anywhere, then at most one
    ''' double quote at the start and one at the end, then trims spaces. Example: "Müller; Co" in
    ''' quotes becomes Müller Co. Trimming comes last, so a quote after a leading space stays:
    ''' space, quote, x, quote gives quote, x. A single quote alone gives "".
    ''' </summary>
    Public Function CheckAnführungszeichen(ByVal TextStr As String) As String
        ' Set first so that an exception in the Catch path returns the input unchanged.
        CheckAnführungszeichen = TextStr
        Try
            Dim i As Integer
            Dim Datenstr As String
            Dim Altstr As String
            Dim Newstr As String

            Altstr = TextStr : Newstr = ""

            ' Semicolons go before the quote checks. So ;"abc" loses its semicolon first and then
            ' both quotes, giving abc.
            For i = 1 To Len(Altstr)
                If Mid$(Altstr, i, 1) <> ";" Then
                    Newstr = Newstr & Mid$(Altstr, i, 1)
                End If
            Next i

            Altstr = Newstr

            ' Anführungszeichen am Anfang abschneiden
            If Len(Altstr) = 0 Then
                CheckAnführungszeichen = Altstr
                GoTo local_exit
            End If

            ' Removes exactly one leading quote. Two leading quotes leave one in the result.
            If Asc(Mid$(Altstr, 1, 1)) = Asc(ChrW(34)) Then
                If Len(Altstr) >= 2 Then
                    Datenstr = Mid$(Altstr, 2, Len(Altstr) - 1)
                Else
                    Datenstr = ""
                End If
            Else
                Datenstr = Altstr
            End If

            ' Anführungszeichen am Ende abschneiden
            Altstr = Datenstr
            If Len(Altstr) = 0 Then
                CheckAnführungszeichen = Altstr
                GoTo local_exit
            End If

            If Asc(Mid$(Altstr, Len(Altstr), 1)) = Asc(ChrW(34)) Then
                If Len(Altstr) >= 2 Then
                    Datenstr = Mid$(Altstr, 1, Len(Altstr) - 1)
                Else
                    Datenstr = ""
                End If
            Else
                Datenstr = Altstr
            End If
            ' Only the final result is trimmed. The two early exits above return "" and need no
            ' trim.
            CheckAnführungszeichen = Trim(Datenstr)
        Catch exception As Exception
            MessageBox.Show(exception.Message, "Funktion CheckAnführungszeichen")
        End Try
local_exit:
    End Function


    ' .def Function CreateOID() As String
    ' .ref Funktionsname=CreateOID\Rueckgabe=String
    ' .brief Diese Funktion erzeugt eine GUID, die als eindeutige ID-Nummer verwendet wird.
    ' .ablbeschr Die Funktion erzeugt eine Guid. eine Guid gilt als weltweit und zeitlich eindeutig. Sie besteht aus mindestens 20 Stellen an Ziffern und Buchstaben, die mit den 16 Bytes umgesetz werden können. Zur VB-Syntax siehe Syntaxdefinition für CreateOid.
    ' .ref Syntaxdefinition=Bool CreateOID(ByRef ID_nummer As String)
    Public Function CreateOID() As String

        ' Returns a new random GUID as 36 characters of lower-case hexadecimal with hyphens. On an
        ' error it shows two messages and returns Nothing, so a caller that stores the value as a
        ' key gets no ID.
        On Error GoTo local_error

        Dim objXMLDom As XmlDocument
        Dim objRoot As XmlNode
        Dim Guid_Ok As String

        objXMLDom = New XmlDocument

        objRoot = objXMLDom.CreateElement("g")
        objXMLDom.LoadXml(objRoot.OuterXml)
        Dim newId As New System.Guid
        newId = System.Guid.NewGuid()

        ' ToString without a format gives the hyphenated form without braces. A different format
        ' would change every ID created from here on.
        Guid_Ok = newId.ToString()
        CreateOID = Guid_Ok
local_exit:
        Exit Function

local_error:
        ' ShowError must come before the Resume below, which clears Err. After an error the
        ' function returns Nothing.
        ShowError()
        MsgBox("Funktion CreateOID", MsgBoxStyle.Information, Nothing)
        Resume local_exit
    End Function

    ' .def Function DateinameKennung(ByVal Dateiname As String) As String
    ' .ref Funktionsname=DateinameKennung\Rueckgabe=String
    ' .brief Diese Funktion ermittelt aus einem vollständig bezeichneten Dateinamen die Datei-Kennung. 
    ' .brief Ist kein Name vorhanden, gibt die Funktion für jeden Fehler "" zurück.
    ' .ablbeschr Die Datei-Kennung kommt am Ende eines Dateinamens und ist durch einen Punkt . vom Namen getrennt.
    ' .ref Syntaxdefinition=String DateinameKennung(ByVal Dateiname as String)
    Function DateinameKennung(ByVal Dateiname As String) As String
        ' Returns the text after the last dot, without the dot. Example: liste.tar.gz gives gz,
        ' and a trailing dot gives "". The search covers the whole string, not just the file name,
        ' so a dot in a folder name counts: C:\a.b\liste gives b\liste. No dot gives "".
        Dim i As Integer
        ' Prüfen, ob Dateiname vorhanden
        i = Rinstr(Dateiname, ".")
        If i Then
            Return Right(Dateiname, Len(Dateiname) - i)
        Else
            Return ""
        End If
    End Function

    ' .def Function Dateiname(ByVal vollständig As String) As String
    ' .ref Funktionsname=Dateiname\Rueckgabe=String
    ' .brief Diese Funktion ermittelt aus einem vollständig bezeichneten Dateinamen den Namen der Datei allein.
    ' .ablbeschr Die Dateiname kommt nach einem Verzeichnispfad und wird von einem Backslash \ abgetrennt. Ist kein Backslash vorhanden, so gibt die Funktion das vollständige übergebene Argument "vollständig" als Rückgabewert zurück.
    ' .ref Syntaxdefinition=String Dateiname(ByVal vollständig As String) As String
    Function Dateiname(ByVal vollständig As String) As String
        ' Returns everything after the last backslash. Only a backslash separates, so a path
        ' written with forward slashes comes back unchanged. Example: C:\Daten\liste.txt gives
        ' liste.txt. A path ending in a backslash gives "".
        Dim i As Integer
        i = Rinstr(vollständig, "\")
        If i Then
            ' For a path ending in a backslash, Mid from one past the end returns "".
            Return Mid(vollständig, i + 1)
        Else
            Return vollständig
        End If
    End Function

    ' .def Function NameOhneKennung(ByVal Dateiname As String) As String
    ' .ref Funktionsname=NameOhneKennung\Rueckgabe=String
    ' .brief Diese Funktion ermittelt aus einem Dateinamen den Dateiname ohne die Datei-Kennung
    ' .brief Ist kein Name vorhanden, wird "" zurückgegeben
    ' .ablbeschr Der Dateiname ohne Kennung ist der Teil vor del Datei-Kennung. Die Datei-Kennung kommt am Ende eines Dateinamens und ist durch einen Punkt . vom Namen getrennt.
    ' .ref Syntaxdefinition=String NameOhneKennung(ByVal Dateiname as String) As String
    Function NameOhneKennung(ByVal Dateiname As String) As String
        ' Cuts at the last dot. Examples: liste.tar.gz gives liste.tar, and .ini gives "". A full
        ' path keeps its folder: C:\x\a.txt gives C:\x\a. As in DateinameKennung, a dot in a
        ' folder name is also found when the file itself has none.
        Dim i As Integer
        ' Prüfen, ob Datei-Kennung vorhanden
        i = Rinstr(Dateiname, ".")
        If i Then
            Return Left(Dateiname, i - 1)
        Else
            Return Dateiname
        End If
    End Function

    ' .def Function Pfad(ByVal Dateiname As String) As String
    ' .ref Funktionsname=Pfad\Rueckgabe=String
    '  .brief Ermittelt den Pfad eines übergebenen Datei-Namens und gibt ihn als String zurück.
    ' .ablbeschr Ermittelt den Pfad der Datei, welcher im String "Dateiname" als vollständige Angabe übergeben wird. Die komplette Angabe des Pfades wird als Rückgabewert zurückgegeben inkl. des letzten Backslashes, wenn Len(Pfad)>0 (z.B. = C:\DPS-Office). Existiert kein Pfad in Dateiname, dann Rückgabe = "".
    ' .ref Syntaxdefinition=String Pfad(ByVal Dateiname As String) As String
    'Pfad der Datei ermitteln

    Function Pfad(ByVal Dateiname As String) As String
        ' Returns the folder part including the final backslash. Example: C:\Daten\liste.txt gives
        ' C:\Daten\. No backslash gives "". Callers that append a file name must not add a second
        ' backslash.
        Dim i As Integer
        Pfad = ""
        ' Prüfen, ob Pfad vorhanden
        i = Rinstr(Dateiname, "\")
        If i Then
            Pfad = Left(Dateiname, i)
        End If
    End Function


    ' .def Function Rinstr(Zeichenk As String, Suche As String) As Integer
    ' .ref Funktionsname=Rinstr\Rueckgabe=Integer
    ' .brief Ermittelt in einer Zeichenkette nach einer übergebenen Zeichenfolge
    ' .brief und gibt die gefundene Startposition als Rückgabewert an
    ' .brief Wird die Zeichenfolge nicht gefunden, wird 0 zurck gegeben.
    ' .ablbeschr INSTR(Zeichenkette;Suchstring) # 0
    ' .ref Syntaxdefinition=Integer Rinstr(ByVal Zeichenkette As String, ByVal Suchstring As String) As Integer
    Function Rinstr(ByVal zeichenk As String, ByVal suche As String) As Integer
        ' Searches from the right and returns the 1-based start of the last occurrence, or 0 if
        ' there is none. Example: Rinstr("a.b.c", ".") = 4. A search text longer than the string
        ' returns 0 at once. An empty search text matches at Len(zeichenk) + 1, for example 4 for
        ' "abc" and 1 for "". Callers test the result with If i, so 0 means not found.
        On Error GoTo local_error
        Dim i As Integer
        Dim Len_zeich As Integer
        Dim Len_suche As Integer

        Rinstr = 0
        If Len(zeichenk) < Len(suche) Then
            Exit Function
        End If
        Len_suche = Len(suche)
        ' The first position tried is Len(zeichenk) - Len(suche) + 1, and matches may overlap.
        ' Example: Rinstr("aaa", "aa") starts at 2 and returns 2.
        For i = Len(zeichenk) - Len_suche + 1 To 1 Step -1
            If Mid$(zeichenk, i, Len_suche) = suche Then
                Rinstr = i
                Exit Function
            End If
        Next
local_error:
    End Function

    '   .def Function ShellX_Teamviewer() As Long
    '    .ref Funktionsname=ShellX_Teamviewer\Rueckgabe=LONG
    'Teamviewer anstarten
    Function ShellX_Teamviewer() As Long
        ' Starts the executable named in StartName from the program folder. Returns 1 once the
        ' process has started, and 0 if the file is missing or the start fails.
        Dim StartName As String
        Dim Proc As New Process()
        On Error GoTo local_error
        If Mid$(actpfad, Len(actpfad), 1) <> "\" Then
            StartName = actpfad & "\TeamviewerQS_de.exe"
        Else
            StartName = actpfad & "TeamviewerQS_de.exe"
        End If


        ' Set before the start so that the error path, which skips the assignment to 1, returns 0.
        ShellX_Teamviewer = 0

        Proc.StartInfo.FileName = StartName
        Proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        ' Start raises an exception for a missing file, and On Error sends it to local_error.
        Call Proc.Start()
        ' Close only releases this program's handle to the process; the started program keeps
        ' running.
        Proc.Close()
        ShellX_Teamviewer = 1
local_exit:
        Exit Function
local_error:
        ShowError()
        Resume local_exit
    End Function

    ''' <summary>
    ''' Deletes the row for PNummer from Nummerntabelle in ErfassungCurrentDB, which must already be
    ''' open. Only the first row found for PNummer is removed. If no row matches, nothing changes.
    ''' Errors show a message and return without being raised to the caller.
    ''' </summary>
    Public Sub DelNummer(ByVal PNummer As String)
        Dim Dbbez As String
        Dim sAccount As New Recordset

        On Error GoTo local_error
        ' Tabelle "Nummerntabelle mit PNummer entfernen"

        Dbbez = "Nummerntabelle"
        ' Recordset.Index and Seek are only available on a table opened directly with a keyset
        ' cursor, so these open arguments must stay with the Index and Seek calls below.
        sAccount.Open(Dbbez, ErfassungCurrentDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic, CommandTypeEnum.adCmdTableDirect)

        sAccount.Index = "Nummern_Index"
        ' adSeekFirstEQ moves to the first key equal to PNummer. With no match the recordset
        ' stands at EOF, which the test below relies on.
        sAccount.Seek(PNummer, SeekEnum.adSeekFirstEQ)
        ' EOF here means Seek found no row, so nothing is deleted.
        If Not sAccount.EOF Then
            sAccount.Delete(AffectEnum.adAffectCurrent)
        End If
        sAccount.Close()
local_exit:
        Exit Sub
local_error:
        ShowError()
        If sAccount.State = ObjectStateEnum.adStateOpen Then sAccount.Close()
        Resume local_exit
    End Sub
    ' .def Function Check_Datei_Vorhanden(ByVal Pfad_Datei As String) as Integer
    ' .ref Funktionsname=Check_Datei_Vorhanden\Rueckgabe=Integer
    ' .brief Prüfen ob Dateiname schon vorhanden ist
    ' .brief Ist die Datei vorhanden Rückgabe 1
    ' .brief Ist die Datei nicht vorhanden Rückgabe 0
    Public Function Check_Datei_Vorhanden(ByVal Pfad_Datei As String) As Integer
        ' Returns 1 if the file exists, otherwise 0. File.Exists returns False rather than
        ' throwing for an empty, invalid or inaccessible path, and also for a folder, so a folder
        ' never counts as present.
        Try
            Check_Datei_Vorhanden = 0
            If System.IO.File.Exists(Pfad_Datei) = True Then
                Check_Datei_Vorhanden = 1
            End If
        Catch exception As FileNotFoundException
            Check_Datei_Vorhanden = 0
        Catch exception As Exception
            MessageBox.Show(exception.Message, "Fehler / Funktion Check_Datei_Vorhanden")
            Check_Datei_Vorhanden = 0
        End Try

    End Function
    ' .def Sub ShowError()
    ' .ref Funktionsname=ShowError
    ' .brief Zeigt den Fehler an, der entdeckt wurde.
    Public Sub ShowError()
        ' Reports the current Err object, so it must be called before Resume or Err.Clear, which
        ' reset Err. The handlers in this module call it before Resume. The beep and the modal box
        ' make the caller wait until the user confirms.
        Dim Meldung As String
        Meldung = "Folgender Fehler ist aufgetreten:" & vbCrLf & vbCrLf
        ' The description and number come from the Err object, which reflects the last error
        ' raised on this thread.
        Meldung = Meldung & Err().Description & vbCrLf
        Meldung = Meldung & "Number: " & CStr(Err().Number)
        Beep()
        MsgBox(Meldung)
    End Sub

    ''' <summary>
    ''' Sets the tracking link. A built-in default is replaced by the command-line arguments. Each
    ''' non-empty argument overwrites the one before, so the last non-empty argument wins and empty
    ''' ones never clear the default. The value is not checked for form.
    ''' </summary>
    Private Sub CommandLineAuswerten()
        On Error GoTo L1
        Dim s As String
        ' The default ends with the parcel-number parameter left without a value.
        Paketverfolgung_Link = "https://tracking.dpd.de/cgi-bin/delistrack?typ=1&lang=de&pknr="
        ' CommandLineArgs does not include the program path, so starting without arguments keeps
        ' the default.
        For Each s In My.Application.CommandLineArgs
            If Len(s) > 0 Then
                Paketverfolgung_Link = s
            End If
        Next

L0:
        Exit Sub
L1:
        ' Paketverfolgung_Link is set before the loop, so after an error it holds at least the
        ' default.
        ShowError()
        Resume L0
    End Sub

End Module
