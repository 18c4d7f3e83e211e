' Reads the cards of one address book archive through the DvApi32 COM API into an in-memory list,
' looks up caller numbers in it and writes the result to XML files. Pfad names the archive to
' open, so it must be set, by the constructor or the property, before any AdressenAuslesen
' overload runs. Each overload logs on, adds one Adresskarte1 per entry to AdressKarten and logs
' off. sucheNummer filters AdressKarten by number and keeps the card with the lowest SuchKat. It
' then appends that card's node to a new file in each numbered folder under tapipfad;
' Dateierstellen first creates each file empty.
Imports System.XML
Imports System.Xml.XPath
Namespace Tobit

    Public Class Adressbuch

        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal Value As String)
                _Name = Value
            End Set
        End Property
        Private _Name As String
        Public Property Pfad() As String
            Get
                Return _Pfad
            End Get
            Set(ByVal Value As String)
                _Pfad = Value
            End Set
        End Property

        Private _Pfad As String

        ''' <summary>
        ''' Holds Adresskarte1 objects. Only the NeueListe overload clears it before loading, so
        ''' calling the other overloads again adds duplicate cards.
        ''' </summary>
        Public AdressKarten As New ArrayList

        Public Sub New()

        End Sub
        Public Sub New(ByVal AdressBuchPfad As String)
            Pfad = AdressBuchPfad
        End Sub

        ''' <summary>
        ''' Logs on with empty credentials. Returns False if logon, archive access or any card
        ''' construction throws, and logs off first when an account was obtained.
        ''' </summary>
        Public Function AdressenAuslesen(ByVal DavidRoot As String) As Boolean
            Dim objSDK As DvApi32.DavidAPI
            Dim vAdmin As DvApi32.Account
            Dim AdressBuch As DvApi32.AddressBook
            Dim InfoCenterAdressBuch As DvApi32.Archive
            Dim i As Int32
            Try

                objSDK = CreateObject("DVOBJAPILib.DvISEAPI")
                objSDK.LoginOptions = DvApi32.DvLoginOptions.DvLOWithoutSync
                vAdmin = objSDK.Logon("", "", "", "", "", "AUTH")
                InfoCenterAdressBuch = vAdmin.GetArchive(Pfad)
                Name = InfoCenterAdressBuch.DisplayName
                AdressBuch = InfoCenterAdressBuch.AddressBook
                ' Entries are read by position from 0 to Count - 1, and each card pairs the
                ' archive entry and the address book item at the same index.
                For i = 0 To AdressBuch.Count - 1
                    AdressKarten.Add(New Adresskarte1(InfoCenterAdressBuch.GetArchiveEntryByID(i), AdressBuch.Item(i), DavidRoot))
                    GC.Collect()
                    ' Forces a garbage collection and lets pending window messages run after every
                    ' card.
                    Application.DoEvents()
                Next
                vAdmin.Logoff()
            Catch ex As Exception
                If Not vAdmin Is Nothing Then
                    vAdmin.Logoff()
                End If
                Return False
            End Try
            Return True

        End Function
        ''' <summary>
        ''' Works like the first overload but without the per-card collection and message pumping.
        ''' With NeueListe True, the existing list is emptied before loading.
        ''' </summary>
        Public Function AdressenAuslesen(ByVal NeueListe As Boolean, ByVal davidroot As String) As Boolean
            Dim objSDK As DvApi32.DavidAPI
            Dim vAdmin As DvApi32.Account
            Dim AdressBuch As DvApi32.AddressBook
            Dim InfoCenterAdressBuch As DvApi32.Archive
            Dim i As Int32
            Try
                objSDK = CreateObject("DVOBJAPILib.DvISEAPI")
                objSDK.LoginOptions = DvApi32.DvLoginOptions.DvLOWithoutSync
                vAdmin = objSDK.Logon("", "", "", "", "", "AUTH")
                InfoCenterAdressBuch = vAdmin.GetArchive(Pfad)
                Name = InfoCenterAdressBuch.DisplayName
                AdressBuch = InfoCenterAdressBuch.AddressBook
                If NeueListe And Not AdressKarten.Count = 0 Then
                    AdressKarten.Clear()
                End If
                For i = 0 To AdressBuch.Count - 1
                    AdressKarten.Add(New Adresskarte1(InfoCenterAdressBuch.GetArchiveEntryByID(i), AdressBuch.Item(i), davidroot))
                Next
                vAdmin.Logoff()
            Catch ex As Exception
                If Not vAdmin Is Nothing Then
                    vAdmin.Logoff()
                End If
                Return False
            End Try
            Return True

        End Function

        ''' <summary>
        ''' Logs on with the given user name and password instead of empty credentials; otherwise it
        ''' matches the first overload.
        ''' </summary>
        Public Function AdressenAuslesen( _
            ByVal davidroot As String, _
            ByVal user As String, _
            ByVal pw As String) As Boolean
            Dim objSDK As DvApi32.DavidAPI
            Dim vAdmin As DvApi32.Account
            Dim AdressBuch As DvApi32.AddressBook
            Dim InfoCenterAdressBuch As DvApi32.Archive
            Dim i As Int32
            Try
                objSDK = CreateObject("DVOBJAPILib.DvISEAPI")
                objSDK.LoginOptions = DvApi32.DvLoginOptions.DvLOWithoutSync
                vAdmin = objSDK.Logon("", user, pw, "", "", "AUTH")
                InfoCenterAdressBuch = vAdmin.GetArchive(Pfad)
                Name = InfoCenterAdressBuch.DisplayName
                AdressBuch = InfoCenterAdressBuch.AddressBook
                For i = 0 To AdressBuch.Count - 1
                    AdressKarten.Add(New Adresskarte1(InfoCenterAdressBuch.GetArchiveEntryByID(i), AdressBuch.Item(i), davidroot))
                Next
                vAdmin.Logoff()
            Catch ex As Exception
                If Not vAdmin Is Nothing Then
                    vAdmin.Logoff()
                End If
                Return False
            End Try
            Return True

        End Function

        ''' <summary>
        ''' Returns True when an entry was written for an empty number or a matched card. Returns
        ''' False when no card qualified, whether or not an Unbekannt entry was written. Each folder
        ''' 1 to lizenz receives one copy, so a lizenz of zero or less writes nothing.
        ''' </summary>
        Public Function sucheNummer(ByVal Nummer As String, ByVal nebenstelle As String, ByVal tapipfad As String, ByVal lizenz As Integer, ByVal Unbekannte As Boolean) As Boolean
            Dim Unbekannt As Adresskarte1 = New Adresskarte1
            Unbekannt.Angezeigtername = "Unbekannt"
            Dim doc As XmlDocument = New XmlDocument
            Dim i As Long

            Dim b As Integer
            Dim gefunden As Adresskarte1
            ' An empty number writes the placeholder card, labelled "ohne Nummer", into every
            ' folder.
            If Nummer = "" Then
                For b = 1 To lizenz
                    ' Finds the first free file index from 1 to 249 for this extension. If all 249
                    ' files exist, the loop leaves i at 250 and that name is used.
                    For i = 1 To 249

                        If Not System.IO.File.Exists(tapipfad & "\" & b & "\" & nebenstelle & "_" & i & ".xml") Then
                            Exit For
                        End If
                    Next
                    System.IO.Directory.CreateDirectory(tapipfad & "\" & b)
                    ' Dateierstellen rewrites the file with an empty Adresskarten root before the
                    ' node is appended, so each file ends up holding exactly one appended node.
                    Dateierstellen(tapipfad & "\" & b & "\" & nebenstelle & "_" & i & ".xml")
                    doc.Load(tapipfad & "\" & b & "\" & nebenstelle & "_" & i & ".xml")
                    doc.DocumentElement.AppendChild(Unbekannt.ErstelleNod(doc, "ohne Nummer"))
                    doc.Save(tapipfad & "\" & b & "\" & nebenstelle & "_" & i & ".xml")
                Next
                Return True
            End If
            Dim auswahl As New ArrayList
            Dim kart As Adresskarte1

            For Each kart In AdressKarten
                If kart.sucheNummer(Nummer) Then
                    auswahl.Add(kart)
                End If
            Next
            Dim akt As Adresskarte1
            ' auswahl was created just above, so this test always passes; with no matches,
            ' gefunden simply stays Nothing.
            If Not auswahl Is Nothing Then
                For Each akt In auswahl
                    ' All four branches do the same thing: they keep the card with the lowest
                    ' SuchKat, and the first card wins ties. Cards whose SuchKat is not in 1–20,
                    ' 30 or 40 are never chosen. For example, matches with SuchKat 30, 5 and 20
                    ' select the card with 5.
                    Select Case akt.SuchKat
                        Case 1 To 19
                            If gefunden Is Nothing Then
                                gefunden = akt
                            Else
                                If gefunden.SuchKat > akt.SuchKat Then
                                    gefunden = akt
                                End If
                            End If
                        Case 20
                            If gefunden Is Nothing Then
                                gefunden = akt
                            Else
                                If gefunden.SuchKat > akt.SuchKat Then
                                    gefunden = akt
                                End If
                            End If
                        Case 30
                            If gefunden Is Nothing Then
                                gefunden = akt
                            Else
                                If gefunden.SuchKat > akt.SuchKat Then
                                    gefunden = akt
                                End If
                            End If
                        Case 40
                            If gefunden Is Nothing Then
                                gefunden = akt
                            Else
                                If gefunden.SuchKat > akt.SuchKat Then
                                    gefunden = akt
                                End If
                            End If
                    End Select
                Next

                If Not gefunden Is Nothing Then
                    Dim doct As XmlDocument = New XmlDocument
                    Dim ü As Integer
                    Dim r As Long
                    ' Writes the chosen card, with the searched number, to a new file in each
                    ' folder, using the same free-index scan as above.
                    For ü = 1 To lizenz
                        For r = 1 To 249

                            If Not System.IO.File.Exists(tapipfad & "\" & ü & "\" & nebenstelle & "_" & r & ".xml") Then
                                Exit For
                            End If
                        Next
                        System.IO.Directory.CreateDirectory(tapipfad & "\" & ü)
                        Dateierstellen(tapipfad & "\" & ü & "\" & nebenstelle & "_" & r & ".xml")
                        doct.Load(tapipfad & "\" & ü & "\" & nebenstelle & "_" & r & ".xml")
                        doct.DocumentElement.AppendChild(gefunden.ErstelleNod(doct, Nummer))
                        doct.Save(tapipfad & "\" & ü & "\" & nebenstelle & "_" & r & ".xml")
                    Next
                    Return True
                End If

            End If
            ' With no match and Unbekannte set, the placeholder card is written with the searched
            ' number instead, and the method still returns False.
            If Unbekannte = True Then
                Dim c As Integer
                Dim n As Long
                For c = 1 To lizenz
                    For n = 1 To 249
                        If Not System.IO.File.Exists(tapipfad & "\" & c & "\" & nebenstelle & "_" & n & ".xml") Then
                            Exit For
                        End If
                    Next
                    System.IO.Directory.CreateDirectory(tapipfad & "\" & c)
                    Dateierstellen(tapipfad & "\" & c & "\" & nebenstelle & "_" & n & ".xml")
                    doc.Load(tapipfad & "\" & c & "\" & nebenstelle & "_" & n & ".xml")
                    doc.DocumentElement.AppendChild(Unbekannt.ErstelleNod(doc, Nummer))
                    doc.Save(tapipfad & "\" & c & "\" & nebenstelle & "_" & n & ".xml")
                Next
            End If
            Return False

        End Function

        ''' <summary>
        ''' Creates or overwrites the file with a standalone XML declaration and an empty
        ''' Adresskarten root, encoded as UTF-16.
        ''' </summary>
        Public Sub Dateierstellen(ByVal Dateipfad As String)
            Dim w As XmlTextWriter = New XmlTextWriter(Dateipfad, System.Text.Encoding.Unicode)
            w.WriteStartDocument(True)

            ' Namen schreiben
            w.WriteStartElement("Adresskarten")
            w.WriteEndElement()

            w.WriteEndDocument()
            w.Flush()
            w.Close()
        End Sub

    End Class

    
End Namespace
