' Stores one contact as an AdressKarte and turns it into an "Adresskarte" XML element and back.
' Phone-type values are kept as digits only, and the other values are kept as text. Writing needs
' a file whose root is "Adresskarten". Dateierstellen creates that file, and the SchreibeAdresse
' overloads and AdressKartenListe.SchreibeAdressen call it first when the file is missing, then
' load, append and save. AdressKartenListe fills its cards from an address book opened through the
' DvApi32 COM library. It can also compare numbers against every card and write all cards into one
' file.
Namespace Tobit

    Public Class AdressKarte
        ''' <summary>
        ''' Privat, Geschäftlich, Mobil, LokaleNebenstelle, VoIPNummer, Fax, Fax2, VoiceBox and SMS
        ''' are set only through setters that call NummerFiltern, so they hold digits only. The
        ''' remaining fields keep their text unchanged.
        ''' </summary>
        Private _Privat As String
        Private _Geschäftlich As String
        Private _Mobil As String
        Private _LokaleNebenstelle As String
        Private _VoIPNummer As String
        Private _VoIPAdresse As String
        Private _VorName As String
        Private _VorName2 As String
        Private _NachName As String
        Private _AngezeigterName As String
        Private _Anrede As String
        Private _Titel As String
        Private _Firma As String
        Private _Straße As String
        Private _PLZ As String
        Private _Ort As String
        Private _Land As String
        Private _BundesLand As String
        Private _GeburtsDatum As String
        Private _Website As String
        Private _Email As String
        Private _Email2 As String
        Private _Fax As String
        Private _Fax2 As String
        Private _VoiceBox As String
        Private _SMS As String
        Private _Zusatz As String
        Private _AdressBuch As String
        Private _UncPfad As String
        Public Property Privat() As String
            Get
                Return _Privat
            End Get
            Set(ByVal Value As String)
                _Privat = NummerFiltern(Value)
            End Set
        End Property
        Public Property Geschäftlich() As String
            Get
                Return _Geschäftlich
            End Get
            Set(ByVal Value As String)
                _Geschäftlich = NummerFiltern(Value)
            End Set
        End Property
        ''' <summary>
        ''' This property has no As clause, so it and its Value are Object. Setting it still
        ''' converts the value through NummerFiltern's String parameter.
        ''' </summary>
        Public Property LokaleNebenstelle()
            Get
                Return _LokaleNebenstelle
            End Get
            Set(ByVal Value)
                _LokaleNebenstelle = NummerFiltern(Value)
            End Set
        End Property
        Public Property VoIPNummer() As String
            Get
                Return _VoIPNummer
            End Get
            Set(ByVal Value As String)
                _VoIPNummer = NummerFiltern(Value)
            End Set
        End Property
        ''' <summary>
        ''' VoIPAdresse is the one VoIP value that is not filtered, so letters and separators in it
        ''' are kept.
        ''' </summary>
        Public Property VoIPAdresse() As String
            Get
                Return _VoIPAdresse
            End Get
            Set(ByVal Value As String)
                _VoIPAdresse = Value
            End Set
        End Property
        Public Property Mobil() As String
            Get
                Return _Mobil
            End Get
            Set(ByVal Value As String)
                _Mobil = NummerFiltern(Value)
            End Set
        End Property
        Public Property Vorname() As String
            Get
                Return _VorName
            End Get
            Set(ByVal Value As String)
                _VorName = Value
            End Set
        End Property
        Public Property Vorname2() As String
            Get
                Return _VorName2
            End Get
            Set(ByVal Value As String)
                _VorName2 = Value
            End Set
        End Property
        Public Property Nachname() As String
            Get
                Return _NachName
            End Get
            Set(ByVal Value As String)
                _NachName = Value
            End Set
        End Property
        Public Property Angezeigtername() As String
            Get
                Return _AngezeigterName
            End Get
            Set(ByVal Value As String)
                _AngezeigterName = Value
            End Set
        End Property
        Public Property Anrede() As String
            Get
                Return _Anrede
            End Get
            Set(ByVal Value As String)
                _Anrede = Value
            End Set
        End Property
        Public Property Titel() As String
            Get
                Return _Titel
            End Get
            Set(ByVal Value As String)
                _Titel = Value
            End Set
        End Property
        Public Property Firma() As String
            Get
                Return _Firma
            End Get
            Set(ByVal Value As String)
                _Firma = Value
            End Set
        End Property
        Public Property Straße() As String
            Get
                Return _Straße
            End Get
            Set(ByVal Value As String)
                _Straße = Value
            End Set
        End Property
        Public Property PLZ() As String
            Get
                Return _PLZ
            End Get
            Set(ByVal Value As String)
                _PLZ = Value
            End Set
        End Property
        Public Property Ort() As String
            Get
                Return _Ort
            End Get
            Set(ByVal Value As String)
                _Ort = Value
            End Set
        End Property
        Public Property Land() As String
            Get
                Return _Land
            End Get
            Set(ByVal Value As String)
                _Land = Value
            End Set
        End Property
        Public Property Bundesland() As String
            Get
                Return _BundesLand
            End Get
            Set(ByVal Value As String)
                _BundesLand = Value
            End Set
        End Property
        Public Property Geburtsdatum() As String
            Get
                Return _GeburtsDatum
            End Get
            Set(ByVal Value As String)
                _GeburtsDatum = Value
            End Set
        End Property
        Public Property Website() As String
            Get
                Return _Website
            End Get
            Set(ByVal Value As String)
                _Website = Value
            End Set
        End Property
        Public Property Email() As String
            Get
                Return _Email
            End Get
            Set(ByVal Value As String)
                _Email = Value
            End Set
        End Property
        Public Property Email2() As String
            Get
                Return _Email2
            End Get
            Set(ByVal Value As String)
                _Email2 = Value
            End Set
        End Property
        Public Property Fax() As String
            Get
                Return _Fax
            End Get
            Set(ByVal Value As String)
                _Fax = NummerFiltern(Value)
            End Set
        End Property
        Public Property Fax2() As String
            Get
                Return _Fax2
            End Get
            Set(ByVal Value As String)
                _Fax2 = NummerFiltern(Value)
            End Set
        End Property
        Public Property Voicebox() As String
            Get
                Return _VoiceBox
            End Get
            Set(ByVal Value As String)
                _VoiceBox = NummerFiltern(Value)
            End Set
        End Property
        Public Property SMS() As String
            Get
                Return _SMS
            End Get
            Set(ByVal Value As String)
                _SMS = NummerFiltern(Value)
            End Set
        End Property
        Public Property Zusatz() As String
            Get
                Return _Zusatz
            End Get
            Set(ByVal Value As String)
                _Zusatz = Value
            End Set
        End Property
        Public Property Adressbuch() As String
            Get
                Return _AdressBuch
            End Get
            Set(ByVal Value As String)
                _AdressBuch = Value
            End Set
        End Property
        Public Property Uncpfad() As String
            Get
                Return _UncPfad
            End Get
            Set(ByVal Value As String)
                _UncPfad = Value
            End Set
        End Property
        ''' <summary>
        ''' Keeps each character for which IsNumeric is true and drops the rest. For example, "+49
        ''' (30) 1234" becomes "49301234".
        ''' </summary>
        Public Function NummerFiltern(ByVal Value As String) As String
            ' In Visual Basic, a string compared with Nothing treats Nothing as "". So both
            ' Nothing and "" take the Else branch and return "".
            If Value <> Nothing Then
                ' Retr starts as Nothing. Input that is not empty but contains no digits therefore
                ' returns Nothing rather than "".
                Dim Retr As String
                Dim i As Integer
                For i = 0 To Value.Length - 1
                    If IsNumeric(Value.Chars(i)) = True Then
                        Retr += Value.Chars(i)
                    End If
                Next
                Return Retr
            Else
                Return ""
            End If


        End Function
        ''' <summary>
        ''' Leaves every field as Nothing. AdressbuchEinlesen creates a card this way and fills it
        ''' afterwards with LeseAdresse.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' The parameter is the DvApi32 library type, which is a different type from
        ''' Tobit.MessageItem2.
        ''' </summary>
        Public Sub New(ByVal MessageItem2 As DvApi32.MessageItem2)
            LeseAdresse(MessageItem2)
        End Sub
        Public Sub New(ByVal XmlNode As System.Xml.XmlNode)
            LeseAdresse(XmlNode)
        End Sub
        ''' <summary>
        ''' Builds the element with xmlDoc as its owner but does not insert it, so the caller must
        ''' append the result. The digit-only numbers and VoIPAdresse become attributes of the
        ''' element, and every other value becomes a child element.
        ''' </summary>
        Public Function GetNode(ByVal xmlDoc As System.Xml.XmlDocument) As System.Xml.XmlNode
            Dim RootNode As System.Xml.XmlElement
            Dim xmlElem As System.Xml.XmlElement


            RootNode = xmlDoc.CreateElement("Adresskarte")
            RootNode.SetAttribute("Privat", Me.Privat)
            RootNode.SetAttribute("Geschäftlich", Me.Geschäftlich)
            RootNode.SetAttribute("Mobil", Me.Mobil)
            ' The attribute name is spelled "Lokalenebenstelle" with a lower-case n. LeseAdresse
            ' reads the same spelling, so any rename must change both methods.
            RootNode.SetAttribute("Lokalenebenstelle", Me.LokaleNebenstelle)
            RootNode.SetAttribute("VoIPNummer", Me.VoIPNummer)
            RootNode.SetAttribute("VoIPAdresse", Me.VoIPAdresse)

            xmlElem = xmlDoc.CreateElement("Nachname")
            xmlElem.InnerText = Me.Nachname
            RootNode.AppendChild(xmlElem)
            xmlElem = xmlDoc.CreateElement("Vorname")
            xmlElem.InnerText = Me.Vorname
            RootNode.AppendChild(xmlElem)
            ' Vorname2 is stored under the element name "altVorname", and LeseAdresse reads it
            ' back under that name.
            xmlElem = xmlDoc.CreateElement("altVorname")
            xmlElem.InnerText = Me.Vorname2
            RootNode.AppendChild(xmlElem)
            xmlElem = xmlDoc.CreateElement("Angezeigtername")
            xmlElem.InnerText = Me.Angezeigtername
            RootNode.AppendChild(xmlElem)
            xmlElem = xmlDoc.CreateElement("Anrede")
            xmlElem.InnerText = Me.Anrede
            RootNode.AppendChild(xmlElem)
            xmlElem = xmlDoc.CreateElement("Titel")
            xmlElem.InnerText = Me.Titel
            RootNode.AppendChild(xmlElem)
            xmlElem = xmlDoc.CreateElement("Firma")
            xmlElem.InnerText = Me.Firma

            RootNode.AppendChild(xmlElem)
            ' The element name uses "Strasse", not the property's spelling, and LeseAdresse
            ' expects "Strasse".
            xmlElem = xmlDoc.CreateElement("Strasse")
            xmlElem.InnerText = Me.Straße
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("PLZ")
            xmlElem.InnerText = Me.PLZ
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Ort")
            xmlElem.InnerText = Me.Ort
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Land")
            xmlElem.InnerText = Me.Land
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Bundesland")
            xmlElem.InnerText = Me.Bundesland
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Vorname")
            xmlElem.InnerText = Me.Vorname
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Geburtsdatum")
            xmlElem.InnerText = Me.Geburtsdatum
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Website")
            xmlElem.InnerText = Me.Website
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Email")
            xmlElem.InnerText = Me.Email
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Email2")
            xmlElem.InnerText = Me.Email2
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Fax")
            xmlElem.InnerText = Me.Fax
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Fax2")
            xmlElem.InnerText = Me.Fax2
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Voicebox")
            xmlElem.InnerText = Me.Voicebox
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("SMS")
            xmlElem.InnerText = Me.SMS
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Zusatz")
            xmlElem.InnerText = Me.Zusatz
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("Adressbuch")
            xmlElem.InnerText = Me.Adressbuch
            RootNode.AppendChild(xmlElem)

            xmlElem = xmlDoc.CreateElement("UncPfad")
            xmlElem.InnerText = Me.Uncpfad
            RootNode.AppendChild(xmlElem)

            Return RootNode


        End Function
        ''' <summary>
        ''' Uses no card state. It creates or overwrites the file with a standalone XML declaration,
        ''' UTF-16 encoding and an empty "Adresskarten" root. That is why AdressKartenListe can call
        ''' it on any card.
        ''' </summary>
        Public Sub Dateierstellen(ByVal Dateipfad As String)
            Dim writer As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(Dateipfad, System.Text.Encoding.Unicode)
            writer.WriteStartDocument(True)
            writer.WriteStartElement("Adresskarten")
            writer.WriteEndElement()

            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()
        End Sub
        ''' <summary>
        ''' Appends this card to the existing root. Each call reads and rewrites the whole file, and
        ''' earlier cards in the file are kept.
        ''' </summary>
        Public Sub SchreibeAdresse(ByVal Dateipfad As String)
            If System.IO.File.Exists(Dateipfad) = False Then
                Dateierstellen(Dateipfad)
            End If
            Dim Dokument As New System.Xml.XmlDocument
            Dokument.Load(Dateipfad)
            Dokument.DocumentElement.AppendChild(GetNode(Dokument))
            Dokument.Save(Dateipfad)
        End Sub
        ''' <summary>
        ''' With Anhängen False, the file is recreated empty first, so it ends up holding only this
        ''' card. The last Load must come after Dateierstellen so that it reads the new empty
        ''' root.
        ''' </summary>
        Public Sub SchreibeAdresse(ByVal Dateipfad As String, ByVal Anhängen As Boolean)
            Dim Dokument As New System.Xml.XmlDocument
            If System.IO.File.Exists(Dateipfad) = False Then
                Dateierstellen(Dateipfad)
            Else
                ' This load only gives RemoveAll something to clear. In both branches the load
                ' that follows replaces whatever was read here.
                Dokument.Load(Dateipfad)
                If Anhängen = False Then
                    Dokument.RemoveAll()
                    Dateierstellen(Dateipfad)
                End If
            End If
            Dokument.Load(Dateipfad)
            ' Appends through the XmlDocument overload, so the card lands under the freshly loaded
            ' root before the file is saved.
            SchreibeAdresse(Dokument)
            Dokument.Save(Dateipfad)
        End Sub
        ''' <summary>
        ''' Works on the document in memory only and does not save. The document must already have a
        ''' root element, or DocumentElement is Nothing.
        ''' </summary>
        Public Sub SchreibeAdresse(ByVal xmlDoc As System.Xml.XmlDocument)
            xmlDoc.DocumentElement.AppendChild(GetNode(xmlDoc))
        End Sub
        ''' <summary>
        ''' Reads a node as GetNode writes it: the numbers from attributes, the other fields from child
        ''' elements. A missing attribute or element throws, so every listed name must be present.
        ''' </summary>
        Public Sub LeseAdresse(ByVal XmlNode As System.Xml.XmlNode)
            ' Assigning through the properties, not the fields, runs NummerFiltern again. Numbers
            ' read from a hand-edited file therefore still end up digit-only.
            Geschäftlich = XmlNode.Attributes("Geschäftlich").Value
            Privat = XmlNode.Attributes("Privat").Value
            Mobil = XmlNode.Attributes("Mobil").Value
            LokaleNebenstelle = XmlNode.Attributes("Lokalenebenstelle").Value
            VoIPNummer = XmlNode.Attributes("VoIPNummer").Value
            VoIPAdresse = XmlNode.Attributes("VoIPAdresse").Value
            ' The default indexer returns the first child element named "Vorname". GetNode writes
            ' two such elements, both holding the same value.
            Vorname = XmlNode("Vorname").InnerText
            Vorname2 = XmlNode("altVorname").InnerText
            Nachname = XmlNode("Nachname").InnerText
            Angezeigtername = XmlNode("Angezeigtername").InnerText
            Anrede = XmlNode("Anrede").InnerText
            Titel = XmlNode("Titel").InnerText
            Firma = XmlNode("Firma").InnerText
            Straße = XmlNode("Strasse").InnerText
            PLZ = XmlNode("PLZ").InnerText
            Ort = XmlNode("Ort").InnerText
            Land = XmlNode("Land").InnerText
            Bundesland = XmlNode("Bundesland").InnerText
            Geburtsdatum = XmlNode("Geburtsdatum").InnerText
            Website = XmlNode("Website").InnerText
            Email = XmlNode("Email").InnerText
            Email2 = XmlNode("Email2").InnerText
            Fax = XmlNode("Fax").InnerText
            Fax2 = XmlNode("Fax2").InnerText
            Voicebox = XmlNode("Voicebox").InnerText
            SMS = XmlNode("SMS").InnerText
            Zusatz = XmlNode("Zusatz").InnerText
            Adressbuch = XmlNode("Adressbuch").InnerText
            Uncpfad = XmlNode("UncPfad").InnerText


        End Sub
        ''' <summary>
        ''' Uses exact string equality against the stored digit-only values, so callers should pass
        ''' a digit-only number: "030 1234" never matches "0301234". Visual Basic treats Nothing as
        ''' "" here, so an empty Nummer matches any card with an unset Privat, Geschäftlich, Mobil
        ''' or VoIPNummer.
        ''' </summary>
        Public Function CheckNummer(ByVal Nummer As String) As Boolean

            If Privat = Nummer Or Geschäftlich = Nummer Or Mobil = Nummer Or VoIPNummer = Nummer Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Adds Fax and Fax2 to the four fields the one-argument overload compares. The fields
        ''' compared follow from which overload is called.
        ''' </summary>
        Public Function CheckNummer(ByVal Nummer As String, ByVal MitFaxNummern As Boolean) As Boolean
            If Privat = Nummer Or Geschäftlich = Nummer Or Mobil = Nummer Or VoIPNummer = Nummer Or Fax = Nummer Or Fax2 = Nummer Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Compares eight fields: the four base numbers, both fax numbers, SMS and Voicebox.
        ''' </summary>
        Public Function CheckNummer(ByVal Nummer As String, ByVal MitFaxNummern As Boolean, ByVal MitSmsuVoice As Boolean) As Boolean
            If Privat = Nummer Or Geschäftlich = Nummer Or Mobil = Nummer Or VoIPNummer = Nummer Or Fax = Nummer Or Fax2 = Nummer Or SMS = Nummer Or Voicebox = Nummer Then
                Return True
            Else
                Return False
            End If
        End Function


    End Class

    ''' <summary>
    ''' Holds the cards in the order they were read. Nothing here clears the list.
    ''' </summary>
    Public Class AdressKartenListe
        Private _AdressKarten As New ArrayList
        ''' <summary>
        ''' Creates the API object by its COM ProgID, logs on, opens the archive at the given path,
        ''' and reads one card per index into the list. Because the list is not cleared, each call
        ''' appends to what earlier calls read.
        ''' </summary>
        Public Sub AdressbuchEinlesen(ByVal UncPfadAdressbuch As String)
            Dim AdressKarte As AdressKarte 'Objekt zum einlesen der Einträge
            Dim objLoggedOnAccount As DvApi32.Account
            Dim objAdressbook As DvApi32.AddressBook
            Dim objDavidIse As DvApi32.DavidAPI
            Dim objArchive As DvApi32.Archive
            Dim objMessageItem2 As DvApi32.MessageItem2

            Dim i As Integer
            Try
                objDavidIse = CreateObject("DVOBJAPILib.DvISEAPI")
                objDavidIse.LoginOptions = DvApi32.DvLoginOptions.dvLoginDebugMode
                objLoggedOnAccount = objDavidIse.Logon()
                objArchive = objLoggedOnAccount.GetArchive(UncPfadAdressbuch)
                objAdressbook = objArchive.AddressBook

                ' A Visual Basic For loop evaluates Count once, when the loop starts. For example,
                ' a count of 3 reads indexes 0, 1 and 2.
                For i = 0 To objArchive.AddressBook.Count - 1
                    AdressKarte = New AdressKarte
                    objMessageItem2 = objAdressbook.Archive.GetArchiveEntryByID(i)
                    AdressKarte.LeseAdresse(objMessageItem2)
                    _AdressKarten.Add(AdressKarte)
                Next i
                objLoggedOnAccount.Logoff()

            Catch except As Exception
                MsgBox(except.Message)
                ' The account is Nothing when the failure happened before or during Logon, so
                ' logoff is attempted only after a successful logon.
                If objLoggedOnAccount IsNot Nothing Then
                    objLoggedOnAccount.Logoff()
                End If

            End Try

        End Sub
        Public Sub AdressKarteEinlesen(ByVal UncPfadAdressKarte As String)

        End Sub
        ''' <summary>
        ''' Adds a single card, read from an entry the caller has already obtained.
        ''' </summary>
        Public Sub AdressKarteEinlesen(ByVal Msg2Objekt As DvApi32.MessageItem2)
            Dim AdressKarte As New AdressKarte
            AdressKarte.LeseAdresse(Msg2Objekt)
            _AdressKarten.Add(AdressKarte)
        End Sub
        Public Function SucheNummer(ByVal Nummer As String) As System.Xml.XmlNode
            For Each tmp As AdressKarte In _AdressKarten
                If tmp.CheckNummer(Nummer) Then
                    MsgBox("test")
                End If
            Next
        End Function
        ''' <summary>
        ''' When the file is missing, this method borrows the first card's Dateierstellen, so an
        ''' empty list then throws. Cards already in the file are kept, and every card in the list
        ''' is appended after them.
        ''' </summary>
        Public Sub SchreibeAdressen(ByVal Dateipfad As String)
            If System.IO.File.Exists(Dateipfad) = False Then
                _AdressKarten(0).Dateierstellen(Dateipfad)
            End If
            Dim Dokument As New System.Xml.XmlDocument
            Dokument.Load(Dateipfad)
            For Each tmp As AdressKarte In _AdressKarten
                Dokument.DocumentElement.AppendChild(tmp.GetNode(Dokument))
            Next
            Dokument.Save(Dateipfad)
        End Sub

    End Class

End Namespace
