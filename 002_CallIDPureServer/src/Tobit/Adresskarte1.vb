' Holds one contact card as string properties and scores how well a phone number matches it. A
' card is filled from a DvApi32 MessageItem2 or from the first Adresskarte element of an XML file,
' and ErstelleNod turns it back into an Adresskarte XmlElement. Phone and fax setters pass each
' value through NummerFiltern, so those fields keep only digits, with a leading +49 turned into 0.
' sucheNummer scores the office, private and mobile numbers against a searched number through
' PrüfeTelefonnummer and CheckNummern. It stores the lowest score in SuchKat and reports a match
' unless that score is the no-match value 100. The two-argument ErstelleNod writes the same card
' plus Pos and a given calling number.
Imports System.Xml
Namespace Tobit
''' <summary>
''' All properties except SuchKat are Strings backed by their own private field. Only the phone and
''' fax setters change what is assigned, and an unset field stays Nothing.
''' </summary>
Public Class Adresskarte1

    Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal value As String)
            _ID = value
        End Set
    End Property
    Private _ID As String

    Public Property Vorname() As String
        Get
            Return _Vorname
        End Get
        Set(ByVal value As String)
            _Vorname = value
        End Set
    End Property
    Private _Vorname As String

    ''' <summary>
    ''' Vorname2 is stored in _AltVorname and maps to the MiddleInitial message field and to the
    ''' altVorname XML name.
    ''' </summary>
    Public Property Vorname2() As String
        Get
            Return _AltVorname
        End Get
        Set(ByVal value As String)
            _AltVorname = value
        End Set
    End Property
    Private _AltVorname As String

    Public Property Nachname() As String
        Get
            Return _NachName
        End Get
        Set(ByVal value As String)
            _NachName = value
        End Set
    End Property
    Private _NachName As String

    Public Property Angezeigtername() As String
        Get
            Return _AngezeigterName
        End Get
        Set(ByVal value As String)
            _AngezeigterName = value
        End Set
    End Property
    Private _AngezeigterName As String

    Public Property Anrede() As String
        Get
            Return _Anrede
        End Get
        Set(ByVal value As String)
            _Anrede = value
        End Set
    End Property
    Private _Anrede As String

    Public Property Titel() As String
        Get
            Return _Titel
        End Get
        Set(ByVal value As String)
            _Titel = value
        End Set
    End Property
    Private _Titel As String

    Public Property Geburtsdatum() As String
        Get
            Return _GeburtsDatum
        End Get
        Set(ByVal value As String)
            _GeburtsDatum = value
        End Set
    End Property
    Private _GeburtsDatum As String

    Public Property Firma() As String
        Get
            Return _Firma
        End Get
        Set(ByVal value As String)
            _Firma = value
        End Set
    End Property
    Private _Firma As String

    Public Property Strasse() As String
        Get
            Return _Strasse
        End Get
        Set(ByVal value As String)
            _Strasse = value
        End Set
    End Property
    Private _Strasse As String

    Public Property PLZ() As String
        Get
            Return _PLZ
        End Get
        Set(ByVal value As String)
            _PLZ = value
        End Set
    End Property
    Private _PLZ As String

    Public Property Ort() As String
        Get
            Return _Ort
        End Get
        Set(ByVal value As String)
            _Ort = value
        End Set
    End Property
    Private _Ort As String

    Public Property Bundesland() As String
        Get
            Return _BundesLand
        End Get
        Set(ByVal value As String)
            _BundesLand = value
        End Set
    End Property
    Private _BundesLand As String

    Public Property Land() As String
        Get
            Return _Land
        End Get
        Set(ByVal value As String)
            _Land = value
        End Set
    End Property
    Private _Land As String

    Public Property Website() As String
        Get
            Return _WebSite
        End Get
        Set(ByVal value As String)
            _WebSite = value
        End Set
    End Property
    Private _WebSite As String

    ''' <summary>
    ''' The setter stores NummerFiltern(value), not value itself, so reading back gives the filtered
    ''' form: assigning "+49 30 1234" stores "0301234".
    ''' </summary>
    Public Property GeschäftlichTel() As String
        Get
            Return _GeschäftlichTel
        End Get
        Set(ByVal value As String)
            _GeschäftlichTel = NummerFiltern(value)
        End Set
    End Property
    Private _GeschäftlichTel As String
    ''' <summary>
    ''' Filtered like GeschäftlichTel. The office, private and mobile numbers are the only fields
    ''' sucheNummer compares.
    ''' </summary>
    Public Property PrivatTel() As String
        Get
            Return _PrivatTel
        End Get
        Set(ByVal value As String)
            _PrivatTel = NummerFiltern(value)
        End Set
    End Property
    Private _PrivatTel As String
    Public Property MobilTel() As String
        Get
            Return _MobilTel
        End Get
        Set(ByVal value As String)
            _MobilTel = NummerFiltern(value)
        End Set
    End Property
    Private _MobilTel As String
    ''' <summary>
    ''' LokaleNebenstelle, VoIPnummer, Fax and Fax2 are filtered the same way, but sucheNummer never
    ''' looks at them.
    ''' </summary>
    Public Property LokaleNebenstelle() As String
        Get
            Return _LokaleNebenstelle
        End Get
        Set(ByVal value As String)
            _LokaleNebenstelle = NummerFiltern(value)
        End Set
    End Property
    Private _LokaleNebenstelle As String

    Public Property VoIPnummer() As String
        Get
            Return _VoIPNummer
        End Get
        Set(ByVal value As String)
            _VoIPNummer = NummerFiltern(value)
        End Set
    End Property
    Private _VoIPNummer As String

    Public Property VoIPadresse() As String
        Get
            Return _VoIPAdresse
        End Get
        Set(ByVal value As String)
            _VoIPAdresse = value
        End Set
    End Property
    Private _VoIPAdresse As String

    Public Property Email() As String
        Get
            Return _eMail
        End Get
        Set(ByVal value As String)
            _eMail = value
        End Set
    End Property
    Private _eMail As String

    ''' <summary>
    ''' Email2 is stored in _alteMail and uses the XML name alteMail. Fax2 likewise uses altFax.
    ''' </summary>
    Public Property Email2() As String
        Get
            Return _alteMail
        End Get
        Set(ByVal value As String)
            _alteMail = value
        End Set
    End Property
    Private _alteMail As String

    Public Property Fax() As String
        Get
            Return _Fax
        End Get
        Set(ByVal value As String)
            _Fax = NummerFiltern(value)
        End Set
    End Property
    Private _Fax As String

    Public Property Fax2() As String
        Get
            Return _altFax
        End Get
        Set(ByVal value As String)
            _altFax = NummerFiltern(value)
        End Set
    End Property
    Private _altFax As String

    ''' <summary>
    ''' VoiceBox and SmsPager are stored as given, without NummerFiltern, so they may keep spaces or
    ''' a +49 prefix.
    ''' </summary>
    Public Property VoiceBox() As String
        Get
            Return _VoiceBox
        End Get
        Set(ByVal value As String)
            _VoiceBox = value
        End Set
    End Property
    Private _VoiceBox As String

    Public Property SmsPager() As String
        Get
            Return _SmsPager
        End Get
        Set(ByVal value As String)
            _SmsPager = value
        End Set
    End Property
    Private _SmsPager As String

    Public Property Zusatz() As String
        Get
            Return _Zusatz
        End Get
        Set(ByVal value As String)
            _Zusatz = value
        End Set
    End Property
    Private _Zusatz As String

    ''' <summary>
    ''' Only the three-argument constructor and the XML constructor set Bild. The former rewrites
    ''' the attachment path so that it lies under the given root folder.
    ''' </summary>
    Public Property Bild() As String
        Get
            Return _Bild
        End Get
        Set(ByVal value As String)
            _Bild = value
        End Set
    End Property
    Private _Bild As String

    ''' <summary>
    ''' The property has no As clause and so returns Object. It holds the lowest score from the last
    ''' sucheNummer call, and is Nothing before the first call.
    ''' </summary>
    Public ReadOnly Property SuchKat()
        Get
            Return _SuchKat
        End Get
    End Property
    ''' <summary>
    ''' A String field that receives integer scores, so a score of 2 is kept as "2". Only
    ''' sucheNummer writes it.
    ''' </summary>
    Private _SuchKat As String

    ''' <summary>
    ''' Pos is filled from RecNo only by the three-argument constructor. The XML constructor does
    ''' not read it, and only the two-argument ErstelleNod writes it out.
    ''' </summary>
    Public Property Pos() As String
        Get
            Return _Pos
        End Get
        Set(ByVal value As String)
            _Pos = value
        End Set
    End Property
    Private _Pos As String

    ''' <summary>
    ''' Normalizes a phone number to digits only, rewriting a leading +49 as 0 first. Example: "+49
    ''' 30/1234" becomes "0 30/1234", then "0301234".
    ''' </summary>
    Public Function NummerFiltern(ByVal Value As String) As String
        ' In Visual Basic a string compared with Nothing treats Nothing as "", so both Nothing and
        ' "" take the Else branch and return "".
        If Value <> Nothing Then
            ' str starts as Nothing and gains one character per digit. If Value holds no digit at
            ' all, the function returns Nothing rather than "".
            Dim str As String

            ' Only the literal "+49" prefix is rewritten. Other international forms, including
            ' "0049...", keep their leading digits.
            If Value.StartsWith("+49") Then
                Value = Value.Remove(0, 3)
                Value = "0" + Value
            End If

            ' Each character that IsNumeric accepts is appended in order, so spaces and separators
            ' such as "/" are dropped.
            For i As Integer = 0 To Value.Length - 1
                If IsNumeric(Value.Chars(i)) Then
                    str = str + Value(i)
                End If
            Next

            Return str
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Leaves every field Nothing, and properties are then set one by one.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies each card field from the message item, with the phone and fax values going through
    ''' their filtering setters. Pos and Bild are not set here.
    ''' </summary>
    Public Sub New(ByVal Item As DvApi32.MessageItem2)
        Me.ID = Item.Fields(MessageItem2.Msg2Fields.FileName).Value
        Me.Vorname = Item.Fields(MessageItem2.Msg2Fields.FirstName).Value
        Me.Vorname2 = Item.Fields(MessageItem2.Msg2Fields.MiddleInitial).Value
        Me.Nachname = Item.Fields(MessageItem2.Msg2Fields.LastName).Value
        Me.Angezeigtername = Item.Fields(MessageItem2.Msg2Fields.ShowName).Value
        Me.Anrede = Item.Fields(MessageItem2.Msg2Fields.Salutation).Value
        Me.Titel = Item.Fields(MessageItem2.Msg2Fields.Title).Value
        Me.Geburtsdatum = Item.Fields(MessageItem2.Msg2Fields.DayOfBirth).Value
        Me.Firma = Item.Fields(MessageItem2.Msg2Fields.Company).Value
        Me.Strasse = Item.Fields(MessageItem2.Msg2Fields.Street).Value
        Me.PLZ = Item.Fields(MessageItem2.Msg2Fields.PostalCode).Value
        Me.Ort = Item.Fields(MessageItem2.Msg2Fields.Location).Value
        Me.Bundesland = Item.Fields(MessageItem2.Msg2Fields.State).Value
        Me.Land = Item.Fields(MessageItem2.Msg2Fields.Country).Value
        Me.Website = Item.Fields(MessageItem2.Msg2Fields.WebSite).Value
        Me.GeschäftlichTel = Item.Fields(MessageItem2.Msg2Fields.PhoneOffice).Value
        Me.MobilTel = Item.Fields(MessageItem2.Msg2Fields.PhoneMobile).Value
        Me.PrivatTel = Item.Fields(MessageItem2.Msg2Fields.PhonePrivate).Value
        ' Assigning "" through the filtering setters stores "", because NummerFiltern maps empty
        ' input to "".
        Me.LokaleNebenstelle = ""
        Me.VoIPnummer = ""
        Me.VoIPadresse = ""
        Me.Email = Item.Fields(MessageItem2.Msg2Fields.eMail).Value
        Me.Email2 = Item.Fields(MessageItem2.Msg2Fields.eMail2).Value
        Me.Fax = Item.Fields(MessageItem2.Msg2Fields.FaxNumber).Value
        Me.Fax2 = Item.Fields(MessageItem2.Msg2Fields.FaxNumber2).Value
        Me.VoiceBox = Item.Fields(MessageItem2.Msg2Fields.VoiceBox).Value
        Me.SmsPager = Item.Fields(MessageItem2.Msg2Fields.SMSNumber).Value
        Me.Zusatz = Item.Fields(MessageItem2.Msg2Fields.Notes).Value
    End Sub
    ''' <summary>
    ''' Copies the same fields as the one-argument constructor, plus Pos from RecNo. When the first
    ''' attachment is a GIF, JPG or BMP file, it also stores a picture path rebuilt under DavidRoot.
    ''' </summary>
    Public Sub New(ByVal Item As DvApi32.MessageItem2, ByVal Adresse As DvApi32.Address, ByVal DavidRoot As String)
        Me.ID = Item.Fields(MessageItem2.Msg2Fields.FileName).Value
        Me.Vorname = Item.Fields(MessageItem2.Msg2Fields.FirstName).Value
        Me.Vorname2 = Item.Fields(MessageItem2.Msg2Fields.MiddleInitial).Value
        Me.Nachname = Item.Fields(MessageItem2.Msg2Fields.LastName).Value
        Me.Angezeigtername = Item.Fields(MessageItem2.Msg2Fields.ShowName).Value
        Me.Anrede = Item.Fields(MessageItem2.Msg2Fields.Salutation).Value
        Me.Titel = Item.Fields(MessageItem2.Msg2Fields.Title).Value
        Me.Geburtsdatum = Item.Fields(MessageItem2.Msg2Fields.DayOfBirth).Value
        Me.Firma = Item.Fields(MessageItem2.Msg2Fields.Company).Value
        Me.Strasse = Item.Fields(MessageItem2.Msg2Fields.Street).Value
        Me.PLZ = Item.Fields(MessageItem2.Msg2Fields.PostalCode).Value
        Me.Ort = Item.Fields(MessageItem2.Msg2Fields.Location).Value
        Me.Bundesland = Item.Fields(MessageItem2.Msg2Fields.State).Value
        Me.Land = Item.Fields(MessageItem2.Msg2Fields.Country).Value
        Me.Website = Item.Fields(MessageItem2.Msg2Fields.WebSite).Value
        Me.GeschäftlichTel = Item.Fields(MessageItem2.Msg2Fields.PhoneOffice).Value
        Me.MobilTel = Item.Fields(MessageItem2.Msg2Fields.PhoneMobile).Value
        Me.PrivatTel = Item.Fields(MessageItem2.Msg2Fields.PhonePrivate).Value
        Me.LokaleNebenstelle = ""
        Me.VoIPnummer = ""
        Me.VoIPadresse = ""
        Me.Email = Item.Fields(MessageItem2.Msg2Fields.eMail).Value
        Me.Email2 = Item.Fields(MessageItem2.Msg2Fields.eMail2).Value
        Me.Fax = Item.Fields(MessageItem2.Msg2Fields.FaxNumber).Value
        Me.Fax2 = Item.Fields(MessageItem2.Msg2Fields.FaxNumber2).Value
        Me.VoiceBox = Item.Fields(MessageItem2.Msg2Fields.VoiceBox).Value
        Me.SmsPager = Item.Fields(MessageItem2.Msg2Fields.SMSNumber).Value
        Me.Zusatz = Item.Fields(MessageItem2.Msg2Fields.Notes).Value
        Me.Pos = Item.Fields(MessageItem2.Msg2Fields.RecNo).Value
        ' Any exception in this block is swallowed, so the card is still built. Bild then keeps
        ' the value it had at that point: unset, or the raw attachment path if the failure came
        ' after it was assigned.
        Try
            ' Only the first attachment is examined, and FileType is compared case-sensitively
            ' with the upper-case names.
            If Item.Attachments.Item(0).FileType = "GIF" Or Item.Attachments.Item(0).FileType = "JPG" Or Item.Attachments.Item(0).FileType = "BMP" Then
                Me.Bild = Item.Attachments.Item(0)._Path
                Dim ArchivGefunden As Boolean = False
                Dim Pfadteile = Me.Bild.Split("\"c, "/"c)
                Dim BildPfad As String = DavidRoot

                For i As Integer = 0 To Pfadteile.Length - 1
                    ' Once the archive segment is seen, ArchivGefunden stays True, so every
                    ' following segment is appended.
                    If Pfadteile(i).ToLower = "archive" Or ArchivGefunden = True Then
                        BildPfad = BildPfad + "\" + Pfadteile(i)
                        ArchivGefunden = True
                    End If
                Next
                Me.Bild = BildPfad
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Loads a card from an XML file, reading every value from the attributes of the first
    ''' Adresskarte element.
    ''' </summary>
    Public Sub New(ByVal Dateipfad As String)
        Dim xmlDoc As New XmlDocument
        Dim Nod As XmlNode
        Dim Nodes As XmlNodeList

        ' With no resolver, Load does not fetch external DTDs or entities that the file refers to.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(Dateipfad)

        ' Only the first Adresskarte element anywhere in the document is used. If there is none,
        ' Nod is Nothing and the next line throws.
        Nodes = xmlDoc.GetElementsByTagName("Adresskarte")

        Nod = Nodes.Item(0)
        ' Each named attribute must be present: a missing one yields Nothing, .Value throws, and
        ' construction ends there.
        Me.ID = Nod.Attributes("ID").Value
        Me.Vorname = Nod.Attributes("Vorname").Value
        Me.Vorname2 = Nod.Attributes("altVorname").Value
        Me.Nachname = Nod.Attributes("Nachname").Value
        Me.Angezeigtername = Nod.Attributes("Angezeigtername").Value
        Me.Anrede = Nod.Attributes("Anrede").Value
        Me.Titel = Nod.Attributes("Titel").Value
        Me.Geburtsdatum = Nod.Attributes("Geburtsdatum").Value
        Me.Firma = Nod.Attributes("Firma").Value
        Me.Strasse = Nod.Attributes("Strasse").Value
        Me.PLZ = Nod.Attributes("PLZ").Value
        Me.Ort = Nod.Attributes("Ort").Value
        Me.Bundesland = Nod.Attributes("Bundesland").Value
        Me.Land = Nod.Attributes("Land").Value
        Me.Website = Nod.Attributes("Website").Value
        ' The phone attributes pass through the setters again, and digit-only text comes back
        ' unchanged.
        Me.GeschäftlichTel = Nod.Attributes("GeschäftlichTel").Value
        Me.MobilTel = Nod.Attributes("MobilTel").Value
        Me.PrivatTel = Nod.Attributes("PrivatTel").Value
        Me.VoIPnummer = Nod.Attributes("VoIPNummer").Value
        Me.VoIPadresse = Nod.Attributes("VoIPAdresse").Value
        Me.LokaleNebenstelle = Nod.Attributes("Lokalenebenstelle").Value
        Me.Email = Nod.Attributes("eMail").Value
        Me.Email2 = Nod.Attributes("alteMail").Value
        Me.Fax = Nod.Attributes("Fax").Value
        Me.Fax2 = Nod.Attributes("altFax").Value
        Me.VoiceBox = Nod.Attributes("VoiceBox").Value
        Me.SmsPager = Nod.Attributes("SmsPager").Value
        Me.Zusatz = Nod.Attributes("Zusatz").Value
        Me.Bild = Nod.Attributes("Bild").Value

        Call GC.Collect()
    End Sub

    ''' <summary>
    ''' Builds an Adresskarte element for this card in xmlDoc's context and returns it.
    ''' </summary>
    Public Function ErstelleNod(ByVal xmlDoc As XmlDocument) As XmlNode
        Dim newElem As XmlElement
        ' The element belongs to xmlDoc but is not inserted. The caller must append the returned
        ' node where it belongs.
        Dim NodEintrag As XmlElement = xmlDoc.CreateElement("Adresskarte")
        ' Only ID is written as an attribute. Every other field becomes a child element whose text
        ' is the property value, in a fixed order.
        NodEintrag.SetAttribute("ID", _ID)

        newElem = xmlDoc.CreateElement("Vorname")
        newElem.InnerText = Me.Vorname
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("altVorname")
        newElem.InnerText = Me.Vorname2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Nachname")
        newElem.InnerText = Me.Nachname
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Angezeigtername")
        newElem.InnerText = Me.Angezeigtername
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Anrede")
        newElem.InnerText = Me.Anrede
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Titel")
        newElem.InnerText = Me.Titel
        NodEintrag.AppendChild(newElem)

        ' The element is named Gebutsdatum as written, so any reader of this output has to use
        ' that name.
        newElem = xmlDoc.CreateElement("Gebutsdatum")
        newElem.InnerText = Me.Geburtsdatum
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Firma")
        newElem.InnerText = Me.Firma
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Strasse")
        newElem.InnerText = Me.Strasse
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("PLZ")
        newElem.InnerText = Me.PLZ
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Ort")
        newElem.InnerText = Me.Ort
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Bundesland")
        newElem.InnerText = Me.Bundesland
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Land")
        newElem.InnerText = Me.Land
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Website")
        newElem.InnerText = Me.Website
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("GeschäftlichTel")
        newElem.InnerText = Me.GeschäftlichTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("MobilTel")
        newElem.InnerText = Me.MobilTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("PrivatTel")
        newElem.InnerText = Me.PrivatTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoIPNummer")
        newElem.InnerText = Me.VoIPnummer
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoIPAdresse")
        newElem.InnerText = Me.VoIPadresse
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Lokalenebenstelle")
        newElem.InnerText = Me.LokaleNebenstelle
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("eMail")
        newElem.InnerText = Me.Email
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("alteMail")
        newElem.InnerText = Me.Email2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Fax")
        newElem.InnerText = Me.Fax
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("altFax")
        newElem.InnerText = Me.Fax2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoiceBox")
        newElem.InnerText = Me.VoiceBox
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("SmsPager")
        newElem.InnerText = Me.SmsPager
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Zusatz")
        newElem.InnerText = Me.Zusatz
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Bild")
        newElem.InnerText = Me.Bild
        NodEintrag.AppendChild(newElem)

        Return NodEintrag
    End Function
    ''' <summary>
    ''' Writes the same elements as the one-argument overload, then adds Pos and RufendeNr at the
    ''' end.
    ''' </summary>
    Public Function ErstelleNod(ByVal xmlDoc As XmlDocument, ByVal Nummer As String) As XmlNode
        Dim newElem As XmlElement
        Dim NodEintrag As XmlElement = xmlDoc.CreateElement("Adresskarte")
        NodEintrag.SetAttribute("ID", _ID)

        newElem = xmlDoc.CreateElement("Vorname")
        newElem.InnerText = Me.Vorname
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("altVorname")
        newElem.InnerText = Me.Vorname2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Nachname")
        newElem.InnerText = Me.Nachname
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Angezeigtername")
        newElem.InnerText = Me.Angezeigtername
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Anrede")
        newElem.InnerText = Me.Anrede
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Titel")
        newElem.InnerText = Me.Titel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Gebutsdatum")
        newElem.InnerText = Me.Geburtsdatum
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Firma")
        newElem.InnerText = Me.Firma
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Strasse")
        newElem.InnerText = Me.Strasse
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("PLZ")
        newElem.InnerText = Me.PLZ
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Ort")
        newElem.InnerText = Me.Ort
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Bundesland")
        newElem.InnerText = Me.Bundesland
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Land")
        newElem.InnerText = Me.Land
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Website")
        newElem.InnerText = Me.Website
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("GeschäftlichTel")
        newElem.InnerText = Me.GeschäftlichTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("MobilTel")
        newElem.InnerText = Me.MobilTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("PrivatTel")
        newElem.InnerText = Me.PrivatTel
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoIPNummer")
        newElem.InnerText = Me.VoIPnummer
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoIPAdresse")
        newElem.InnerText = Me.VoIPadresse
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Lokalenebenstelle")
        newElem.InnerText = Me.LokaleNebenstelle
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("eMail")
        newElem.InnerText = Me.Email
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("alteMail")
        newElem.InnerText = Me.Email2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Fax")
        newElem.InnerText = Me.Fax
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("altFax")
        newElem.InnerText = Me.Fax2
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("VoiceBox")
        newElem.InnerText = Me.VoiceBox
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("SmsPager")
        newElem.InnerText = Me.SmsPager
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Zusatz")
        newElem.InnerText = Me.Zusatz
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Bild")
        newElem.InnerText = Me.Bild
        NodEintrag.AppendChild(newElem)

        newElem = xmlDoc.CreateElement("Pos")
        newElem.InnerText = Me.Pos
        NodEintrag.AppendChild(newElem)

        ' RufendeNr carries Nummer verbatim, without NummerFiltern.
        newElem = xmlDoc.CreateElement("RufendeNr")
        newElem.InnerText = Nummer
        NodEintrag.AppendChild(newElem)
        Return NodEintrag
    End Function


    ''' <summary>
    ''' Returns True when the office, private or mobile number matches Nummer at any score other
    ''' than 100, and leaves the best score in SuchKat. Nummer is compared as given, not filtered,
    ''' so it should already be in the digit-only form the stored numbers use.
    ''' </summary>
    Public Function sucheNummer(ByVal Nummer As String) As Boolean
        ' Resetting first keeps a score from an earlier call out of the result. The integer 0 is
        ' stored as the string "0".
        _SuchKat = 0

        ' Each stored number is scored against Nummer: 1 is an exact match, larger values are
        ' weaker, and 100 means no match.
        Dim nr1 As Integer = PrüfeTelefonnummer(GeschäftlichTel, Nummer)
        Dim nr2 As Integer = PrüfeTelefonnummer(PrivatTel, Nummer)
        Dim nr3 As Integer = PrüfeTelefonnummer(MobilTel, Nummer)

        ' The nested comparisons pick the smallest of the three scores. Example: office 100,
        ' private 2, mobile 20. Here nr1 < nr2 is false and nr2 < nr3 is true, so SuchKat becomes
        ' 2.
        If nr1 < nr2 Then
            If nr1 < nr3 Then
                _SuchKat = nr1
            ElseIf nr3 < nr2 Then
                _SuchKat = nr3
            Else
                _SuchKat = nr2
            End If
        Else
            If nr2 < nr3 Then
                _SuchKat = nr2
            Else
                _SuchKat = nr3
            End If
        End If

        ' The string in _SuchKat is converted and compared with the integer 100. Only a best score
        ' of exactly 100 counts as no match, and weaker scores such as 40 still return True.
        If _SuchKat <> 100 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the position of the shorter string inside the longer one, or -1 when it is absent.
    ''' With equal lengths it gives only 0 for identical strings or -1 otherwise. Example: ("1234",
    ''' "0301234") gives 3.
    ''' </summary>
    Private Function CheckNummern(ByVal Nummer1 As String, ByVal Nummer2 As String) As Integer
        If Nummer1.Length < Nummer2.Length Then
            Return Nummer2.IndexOf(Nummer1)
        Else
            Return Nummer1.IndexOf(Nummer2)
        End If

    End Function
    ''' <summary>
    ''' Scores how closely two numbers match. Containment gives 1 plus the digits left over; 20, 30
    ''' or 40 mean a match only after dropping one, two or three trailing digits; 100 means no
    ''' match. Each shortening step is tried on both sides, so the order of the two arguments does
    ''' not change whether a match is found.
    ''' </summary>
    Private Function PrüfeTelefonnummer(ByVal nummer1 As String, ByVal nummer2 As String) As Integer
        Try
            ' Nothing also counts as "" here, so a missing stored number never matches, not even
            ' an empty searched number.
            If nummer1 = "" Or nummer2 = "" Then
                Return 100
            End If

            ' One number is a prefix of the other, or they are equal. Equal numbers score 1, e.g.
            ' "0301234" against "0301234". A caller with one extra digit, "03012345", scores 2, and
            ' so does a caller with one digit less, "030123".
            If CheckNummern(nummer1, nummer2) = 0 Then
                If nummer1 < nummer2 Then
                    Return nummer2.Length - nummer1.Length + 1
                Else
                    Return nummer1.Length - nummer2.Length + 1
                End If

            ElseIf CheckNummern(nummer1, nummer2) > 0 Then

                ' The shorter number sits inside the longer one, not at its start. Stored "1234"
                ' against caller "0301234" is found at index 3, giving 7 - 3 - 4 + 1 = 1, so a
                ' stored number without area code still ranks like an exact match, and so does a
                ' caller without area code.
                If nummer1.Length < nummer2.Length Then
                    Return nummer2.Length - nummer2.IndexOf(nummer1) - nummer1.Length + 1
                Else
                    Return nummer1.Length - nummer1.IndexOf(nummer2) - nummer2.Length + 1
                End If

            ElseIf CheckNummern(nummer1, nummer2.Remove(nummer2.Length - 1, 1)) >= 0 Then
                Return 20
            ElseIf CheckNummern(nummer1.Remove(nummer1.Length - 1, 1), nummer2) >= 0 Then
                Return 20
            ElseIf CheckNummern(nummer1, nummer2.Remove(nummer2.Length - 2, 2)) >= 0 Then
                Return 30
            ElseIf CheckNummern(nummer1.Remove(nummer1.Length - 2, 2), nummer2) >= 0 Then
                Return 30
            ElseIf CheckNummern(nummer1, nummer2.Remove(nummer2.Length - 3, 3)) >= 0 Then
                Return 40
            ElseIf CheckNummern(nummer1.Remove(nummer1.Length - 3, 3), nummer2) >= 0 Then
                Return 40
            Else
                Return 100
            End If

        Catch ex As Exception
            Return 100
        End Try
    End Function


End Class
End Namespace
