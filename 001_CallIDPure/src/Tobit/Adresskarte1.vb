' Holds one address card as a flat set of string properties and moves it between three forms: a
' DvApi32 message item, an XML file, and a new XML element. Both constructors assign values
' through the property setters, so NummerFiltern reduces each phone and fax number to digits on
' the way in, and sucheNummer compares against those digit-only values. ErstelleNod writes the
' card as an Adresskarte element, and the file constructor reads that element's children by
' position, so both must keep the same child order. ShowAdress treats ID as a path, looks up the
' card's record number through a COM API and then starts an external program at that record.
' Option Strict Off allows the late-bound COM calls and the implicit conversion of field values to
' String.
Option Strict Off
Imports DvApi32
Imports System.XML
Namespace Tobit
''' <summary>
''' Summary description for Adresskarte.
''' </summary>
Public Class Adresskarte1

#Region "Eigenschaften und Felder"
    ''' <summary>
    ''' Holds the card's path: filled from the FileName field or the ID attribute, written back as
    ''' that attribute, and split into folder segments by ShowAdress.
    ''' </summary>
    Private _ID As String
    Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal newValue As String)
            _ID = newValue
        End Set
    End Property
    Private _Vorname As String
    Public Property Vorname() As String
        Get
            Return _Vorname
        End Get
        Set(ByVal newValue As String)
            _Vorname = newValue
        End Set
    End Property
    ''' <summary>
    ''' Backs Vorname2; filled from the MiddleInitial field and stored in XML as the altVorname
    ''' element.
    ''' </summary>
    Private _AltVorname As String
    Public Property Vorname2() As String
        Get
            Return _AltVorname
        End Get
        Set(ByVal newValue As String)
            _AltVorname = newValue
        End Set
    End Property
    Private _NachName As String
    Public Property Nachname() As String
        Get
            Return _NachName
        End Get
        Set(ByVal newValue As String)
            _NachName = newValue
        End Set
    End Property
    Private _AngezeigterName As String
    Public Property Angezeigtername() As String
        Get
            Return _AngezeigterName
        End Get
        Set(ByVal newValue As String)
            _AngezeigterName = newValue
        End Set
    End Property
    Private _Anrede As String
    Public Property Anrede() As String
        Get
            Return _Anrede
        End Get
        Set(ByVal newValue As String)
            _Anrede = newValue
        End Set
    End Property
    Private _Titel As String
    Public Property Titel() As String
        Get
            Return _Titel
        End Get
        Set(ByVal newValue As String)
            _Titel = newValue
        End Set
    End Property
    Private _GeburtsDatum As String
    Public Property Geburtsdatum() As String
        Get
            Return _GeburtsDatum
        End Get
        Set(ByVal newValue As String)
            _GeburtsDatum = newValue
        End Set
    End Property
    Private _Firma As String
    Public Property Firma() As String
        Get
            Return _Firma
        End Get
        Set(ByVal newValue As String)
            _Firma = newValue
        End Set
    End Property
    Private _Strasse As String
    Public Property Strasse() As String
        Get
            Return _Strasse
        End Get
        Set(ByVal newValue As String)
            _Strasse = newValue
        End Set
    End Property
    Private _PLZ As String
    Public Property PLZ() As String
        Get
            Return _PLZ
        End Get
        Set(ByVal newValue As String)
            _PLZ = newValue
        End Set
    End Property
    Private _Ort As String
    Public Property Ort() As String
        Get
            Return _Ort
        End Get
        Set(ByVal newValue As String)
            _Ort = newValue
        End Set
    End Property
    Private _BundesLand As String
    Public Property Bundesland() As String
        Get
            Return _BundesLand
        End Get
        Set(ByVal newValue As String)
            _BundesLand = newValue
        End Set
    End Property
    Private _Land As String
    Public Property Land() As String
        Get
            Return _Land
        End Get
        Set(ByVal newValue As String)
            _Land = newValue
        End Set
    End Property
    Private _WebSite As String
    Public Property Website() As String
        Get
            Return _WebSite
        End Get
        Set(ByVal newValue As String)
            _WebSite = newValue
        End Set
    End Property
    Private _GeschäftlichTel As String
    Public Property GeschäftlichTel() As String
        Get
            Return _GeschäftlichTel
        End Get
        Set(ByVal newValue As String)
            ' Only the filtered value is stored, so the getter returns digits alone; for example
            ' "+49 (30) 123-4" is stored as "49301234".
            _GeschäftlichTel = NummerFiltern(newValue)
        End Set
    End Property
    Private _PrivatTel As String
    Public Property PrivatTel() As String
        Get
            Return _PrivatTel
        End Get
        Set(ByVal newValue As String)
            _PrivatTel = NummerFiltern(newValue)
        End Set
    End Property
    Private _MobilTel As String
    Public Property MobilTel() As String
        Get
            Return _MobilTel
        End Get
        Set(ByVal newValue As String)
            _MobilTel = NummerFiltern(newValue)
        End Set
    End Property
    Private _LokaleNebenstelle As String
    Public Property LokaleNebenstelle() As String
        Get
            Return _LokaleNebenstelle
        End Get
        Set(ByVal newValue As String)
            _LokaleNebenstelle = NummerFiltern(newValue)
        End Set
    End Property
    Private _VoIPNummer As String
    Public Property VoIPnummer() As String
        Get
            Return _VoIPNummer
        End Get
        Set(ByVal newValue As String)
            _VoIPNummer = NummerFiltern(newValue)
        End Set
    End Property
    Private _VoIPAdresse As String
    Public Property VoIPadresse() As String
        Get
            Return _VoIPAdresse
        End Get
        Set(ByVal newValue As String)
            _VoIPAdresse = newValue
        End Set
    End Property
    Private _eMail As String
    Public Property Email() As String
        Get
            Return _eMail
        End Get
        Set(ByVal newValue As String)
            _eMail = newValue
        End Set
    End Property
    ''' <summary>
    ''' Backs Email2; read from the eMail2 field and written as the alteMail element.
    ''' </summary>
    Private _alteMail As String
    Public Property Email2() As String
        Get
            Return _alteMail
        End Get
        Set(ByVal newValue As String)
            _alteMail = newValue
        End Set
    End Property

    Private _Fax As String

    Public Property Fax() As String
        Get
            Return _Fax
        End Get
        Set(ByVal newValue As String)
            _Fax = NummerFiltern(newValue)
        End Set
    End Property

    ''' <summary>
    ''' Backs Fax2; read from FaxNumber2 and written as the altFax element.
    ''' </summary>
    Private _altFax As String

    Public Property Fax2() As String
        Get
            Return _altFax
        End Get
        Set(ByVal newValue As String)
            _altFax = NummerFiltern(newValue)
        End Set
    End Property

    Private _VoiceBox As String

    Public Property VoiceBox() As String
        Get
            Return _VoiceBox
        End Get
        Set(ByVal newValue As String)
            _VoiceBox = newValue
        End Set
    End Property

    Private _SmsPager As String

    Public Property SmsPager() As String
        Get
            Return _SmsPager
        End Get
        Set(ByVal newValue As String)
            _SmsPager = newValue
        End Set
    End Property

    Private _Zusatz As String

    Public Property Zusatz() As String
        Get
            Return _Zusatz
        End Get
        Set(ByVal newValue As String)
            _Zusatz = newValue
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Bild is filled only from child 27 of a loaded XML card, and ErstelleNod does not write it.
    ''' </summary>
    Private _Bild As String

    Public Property Bild() As String
        Get
            Return _Bild
        End Get
        Set(ByVal newValue As String)
            _Bild = newValue
        End Set
    End Property

    ''' <summary>
    ''' CallNumber is filled only from child 29 of a loaded XML card; nothing in this class reads
    ''' it.
    ''' </summary>
    Private _CallNumber As String

    Public Property CallNumber() As String
        Get
            Return _CallNumber
        End Get
        Set(ByVal newValue As String)
            _CallNumber = newValue
        End Set
    End Property

    ''' <summary>
    ''' Pos receives the archive record number in ShowAdress, which passes it as the /POS argument;
    ''' it is also read from child 28 of a loaded XML card.
    ''' </summary>
    Private _Pos As String

    Public Property Pos() As String
        Get
            Return _Pos
        End Get
        Set(ByVal newValue As String)
            _Pos = newValue
        End Set
    End Property

    ''' <summary>
    ''' Builds a new string one character at a time from the characters for which IsNumeric is true.
    ''' Because the setters call it, passing in a value that is already filtered returns the same
    ''' value.
    ''' </summary>
    Public Function NummerFiltern(ByVal Value As String) As String
        ' VB treats Nothing and "" as equal here, so a null input and an empty input both take the
        ' Else branch and return "".
        If Value <> Nothing Then
            Dim NewValue As String = ""

            For i As Integer = 0 To Value.Length - 1
                ' Each Value(i) is a single Char, so only digit characters pass; "+", "-", "/",
                ' spaces and letters are dropped.
                If IsNumeric(Value(i)) Then
                    NewValue += Value(i)
                End If
            Next
            Return NewValue
        Else
            Return ""
        End If
    End Function

#Region "Konstruktoren"
    ''' <summary>
    ''' Marks this constructor as not CLS-compliant, so callers in other .NET languages are not
    ''' guaranteed to be able to use it.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal Item As DvApi32.MessageItem2)
        Dim fld As DvApi32.Field

        ' Each field is read by its enum key and assigned through its property setter, so the
        ' phone and fax values here are filtered to digits.
        fld = Item.Fields(MessageItem2.Msg2Fields.FileName)
        ID = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.FirstName)
        Vorname = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.MiddleInitial)
        Vorname2 = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.LastName)
        Nachname = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.ShowName)
        Angezeigtername = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.Salutation)
        Anrede = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.Title)
        Titel = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.DayOfBirth)
        Geburtsdatum = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.Company)
        Firma = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.Street)
        Strasse = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.PostalCode)
        PLZ = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.Location)
        Ort = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.State)
        Bundesland = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.Country)
        Land = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.WebSite)
        Website = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.PhoneOffice)
        GeschäftlichTel = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.PhoneMobile)
        MobilTel = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.PhonePrivate)
        PrivatTel = fld.Value
        ' No message field is read for these three numbers, so they start as empty strings; Bild,
        ' Pos and CallNumber are not assigned here and stay Nothing.
        LokaleNebenstelle = ""
        VoIPnummer = ""
        VoIPadresse = ""
        fld = Item.Fields(MessageItem2.Msg2Fields.eMail)
        Email = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.eMail2)
        Email2 = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.FaxNumber)
        Fax = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.FaxNumber2)
        Fax2 = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.VoiceBox)
        VoiceBox = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.SMSNumber)
        SmsPager = fld.Value
        fld = Item.Fields(MessageItem2.Msg2Fields.Notes)
        Zusatz = fld.Value
    End Sub

    ''' <summary>
    ''' Loads an XML file in the ErstelleNod layout and reads only the first Adresskarte element. If
    ''' the file has none, node is Nothing and the first attribute access throws.
    ''' </summary>
    Public Sub New(ByVal Dateipfad As String)
        Dim xmlDoc As New XmlDocument()

        ' Load the Xml file.
        xmlDoc.Load(Dateipfad)

        Dim nodeList As XmlNodeList = xmlDoc.GetElementsByTagName("Adresskarte")

        Dim node As XmlNode = nodeList.Item(0)

        ' Values are matched to properties by child position only, not by element name. Inserting,
        ' removing or reordering children shifts every later property, and a missing child makes
        ' the read fail.
        Me.ID = node.Attributes("ID").Value
        Me.Vorname = node.ChildNodes(0).InnerText
        Me.Vorname2 = node.ChildNodes(1).InnerText
        Me.Nachname = node.ChildNodes(2).InnerText
        Me.Angezeigtername = node.ChildNodes(3).InnerText
        Me.Anrede = node.ChildNodes(4).InnerText
        Me.Titel = node.ChildNodes(5).InnerText
        Me.Geburtsdatum = node.ChildNodes(6).InnerText
        Me.Firma = node.ChildNodes(7).InnerText
        Me.Strasse = node.ChildNodes(8).InnerText
        Me.PLZ = node.ChildNodes(9).InnerText
        Me.Ort = node.ChildNodes(10).InnerText
        Me.Bundesland = node.ChildNodes(11).InnerText
        Me.Land = node.ChildNodes(12).InnerText
        Me.Website = node.ChildNodes(13).InnerText
        Me.GeschäftlichTel = node.ChildNodes(14).InnerText
        Me.MobilTel = node.ChildNodes(15).InnerText
        Me.PrivatTel = node.ChildNodes(16).InnerText
        Me.VoIPnummer = node.ChildNodes(17).InnerText
        Me.VoIPadresse = node.ChildNodes(18).InnerText
        Me.LokaleNebenstelle = node.ChildNodes(19).InnerText
        Me.Email = node.ChildNodes(20).InnerText
        Me.Email2 = node.ChildNodes(21).InnerText
        Me.Fax = node.ChildNodes(22).InnerText
        Me.Fax2 = node.ChildNodes(23).InnerText
        Me.VoiceBox = node.ChildNodes(24).InnerText
        Me.SmsPager = node.ChildNodes(25).InnerText
        Me.Zusatz = node.ChildNodes(26).InnerText
        ' Children 27 to 29 come after the 27 elements ErstelleNod writes, so the file must carry
        ' Bild, Pos and CallNumber in that order after Zusatz.
        Me.Bild = node.ChildNodes(27).InnerText
        Me.Pos = node.ChildNodes(28).InnerText
        Me.CallNumber = node.ChildNodes(29).InnerText

        GC.Collect()

    End Sub

#End Region

#Region "XML Script erstellen"
    ''' <summary>
    ''' Builds an Adresskarte element in the given document but does not attach it. The caller must
    ''' append the returned node, for example to the document root, before saving.
    ''' </summary>
    Public Function ErstelleNod(ByVal xmlDoc As XmlDocument) As XmlNode
        Dim newElem As XmlElement

        Dim NodEintrag As XmlElement = xmlDoc.CreateElement("Adresskarte")

        ' ID goes into an attribute, which the file constructor reads back by name rather than by
        ' position.
        NodEintrag.SetAttribute("ID", _ID)
        ' Children are appended in a fixed order that the file constructor reads by index, so a
        ' new element must be added at the matching position on both sides.
        newElem = xmlDoc.CreateElement("Vorname")
        newElem.InnerText = Vorname
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("altVorname")
        newElem.InnerText = Vorname2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Nachname")
        newElem.InnerText = Nachname
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Angezeigtername")
        newElem.InnerText = Angezeigtername
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Anrede")
        newElem.InnerText = Anrede
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Titel")
        newElem.InnerText = Titel
        NodEintrag.AppendChild(newElem)

        ' The file constructor never checks element names, so this tag is written as spelled and
        ' read back purely as child 6.
        newElem = xmlDoc.CreateElement("Gebutsdatum")
        newElem.InnerText = Geburtsdatum
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Firma")
        newElem.InnerText = Firma
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Strasse")
        newElem.InnerText = Strasse
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("PLZ")
        newElem.InnerText = PLZ
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Ort")
        newElem.InnerText = Ort
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Bundesland")
        newElem.InnerText = Bundesland
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Land")
        newElem.InnerText = Land
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Website")
        newElem.InnerText = Website
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("GeschäftlichTel")
        newElem.InnerText = GeschäftlichTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("MobilTel")
        newElem.InnerText = MobilTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("PrivatTel")
        newElem.InnerText = PrivatTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoIPNummer")
        newElem.InnerText = VoIPnummer
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoIPAdresse")
        newElem.InnerText = VoIPadresse
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Lokalenebenstelle")
        newElem.InnerText = LokaleNebenstelle
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("eMail")
        newElem.InnerText = Email
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("alteMail")
        newElem.InnerText = Email2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Fax")
        newElem.InnerText = Fax
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("altFax")
        newElem.InnerText = Fax2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoiceBox")
        newElem.InnerText = VoiceBox
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("SmsPager")
        newElem.InnerText = SmsPager
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Zusatz")
        newElem.InnerText = Zusatz
        NodEintrag.AppendChild(newElem)

        Return NodEintrag
    End Function

#End Region
    ''' <summary>
    ''' Compares the given number with the three stored digit-only phone numbers, so the caller must
    ''' pass digits only to get a match. Fax, VoIP and extension numbers are not checked, and an
    ''' empty Nummer matches a card where any of the three is empty.
    ''' </summary>
    Public Function sucheNummer(ByVal Nummer As String) As Boolean
        ' Or, unlike OrElse, evaluates all three comparisons; they are plain string compares with
        ' no side effects.
        If GeschäftlichTel = Nummer Or PrivatTel = Nummer Or MobilTel = Nummer Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs only when mConstanten.Adresskarte has a non-empty ID. It then finds this card's record
    ''' number through the COM API and starts the program at DvwinPfad on that record.
    ''' </summary>
    Public Sub ShowAdress(ByVal DvwinPfad As String)
        If mConstanten.Adresskarte.ID <> "" Then
            Dim DateiPfad() As String
            Dim UNCDateipfad As String = ""
            ' Example: ID "\\srv\share\dir\card" splits into "", "", "srv", "share", "dir",
            ' "card". The two leading empties restore "\\", the loop joins the non-empty segments
            ' except the last, and the trailing backslash is then cut, giving "\\srv\share\dir".
            DateiPfad = ID.Split("\")
            ' Wenn der Dateipfad auf \\Host started geben die erst beiden Slots oben ein '' '' zurück
            If (DateiPfad(0) = "") And (DateiPfad(1) = "") Then UNCDateipfad = "\\"
            ' Stops one short of the end so the last segment, the card name, is left out of the
            ' folder path.
            For i As Integer = 0 To DateiPfad.Length - 2
                If DateiPfad(i) <> "" Then

                    UNCDateipfad = UNCDateipfad + DateiPfad(i) + "\"
                End If
            Next
            ' Drops the trailing backslash that the loop adds after the last folder segment.
            UNCDateipfad = UNCDateipfad.Remove(UNCDateipfad.Length - 1, 1)
            Try
                Dim account As DvApi32.Account
                Dim archive As DvApi32.Archive
                Dim adressEintrag As DvApi32.IMessageItem2
                Dim fld As DvApi32.Field

                account = Nothing
                archive = Nothing
                adressEintrag = Nothing
                fld = Nothing

                Dim api As DvApi32.IApplication
                ' Creates the COM object by its ProgID at run time; the call is late-bound, which
                ' Option Strict Off permits.
                api = CreateObject("DVOBJAPILib.DvISEAPI")
                ' Logs on with empty strings except for the last argument. The returned account is
                ' needed for the archive lookup and is logged off before the program starts.
                account = api.Logon("", "", "", "", "", "AUTH")

                Dim pfad As String = ""
                ' Unlike UNCDateipfad, this path keeps the empty segments and its trailing
                ' backslash, so the same example ID gives "\\srv\share\dir\" for GetArchive.
                Dim DateiPfad2() As String = ID.Split("\")
                For i As Integer = 0 To DateiPfad2.Length - 2
                    pfad = pfad + DateiPfad2(i) + "\"
                Next

                archive = account.GetArchive(pfad)
                ' The archive entry is looked up by the full ID with ".001" appended.
                adressEintrag = archive.GetArchiveEntryByID(ID + ".001")
                fld = adressEintrag.Fields(MessageItem2.Msg2Fields.RecNo)
                ' Stores the record number in Pos so it can be passed on the command line below.
                Pos = fld.Value

                account.Logoff()
                ' The process is started but not waited on, so ShowAdress returns as soon as it is
                ' launched.
                Dim client As New Process
                client.StartInfo.FileName = DvwinPfad
                ' For example, folder "\\srv\share\dir" with RecNo 17 gives the arguments
                ' "\\srv\share\dir" /POS=17 /SA=34; the quotes keep a folder with spaces one argument.
                client.StartInfo.Arguments = """" + UNCDateipfad + """ /POS=" + Pos + " /SA=34"
                client.Start()

            Catch ex As Exception
                ' Any failure in logon, lookup or launch is shown in a message box and not
                ' rethrown. If the failure comes before the record number is read, Pos keeps
                ' whatever value it had.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Es trat ein Fehler auf beim Öffnen der Adresskarte")
            End Try
        End If
    End Sub

   
End Class
End Namespace
