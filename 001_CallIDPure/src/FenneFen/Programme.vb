' Keeps a list of external programs in an XML file as Programm elements and turns it into a menu,
' a tree view for editing, and program launches. Load or the constructor with a path must run
' first: it reads the file into the shared document and sets the flag that FillMenu checks, while
' FillTreeView and SaveTreeView re-read the file themselves through ReLoad. Clicking a menu entry
' finds the program by its name and replaces bracketed placeholders in its three argument
' attributes with fields of the current address card. It then quotes those arguments and starts
' the program. SaveTreeView rebuilds the document from the tree layout that FillTreeView builds
' and writes it back to the file.
Imports System.Xml

Namespace FenneFen
Class Programme

    ''' <summary>
    ''' Load sets this even when the file is missing, so it records that a path was given, not that
    ''' content was read.
    ''' </summary>
    Private _IsLoad As Boolean = False
    ''' <summary>
    ''' Shared by all methods: Load reads into it, SaveTreeView rebuilds it, and FillMenu and the
    ''' click handler read program entries from it.
    ''' </summary>
    Private _XmlDoc As New XmlDocument
    Private _XmlFile As String = ""
    Private Const XmlFileNotSet As String = "Die Eigentschaft 'XmlFile' enthält keine Pfadangabe"
    Private Const XmlFileNotLoad As String = "Die Xml-Datei wurde noch nicht eingelesen (Programm.Load)"

#Region "Konstruktoren"
    'Novalue----------------------------
    Sub New()
        MyBase.New()
        _IsLoad = False
    End Sub
    'Fullvalue----------------------------
    Sub New(ByVal XmlFile As String)
        Me.New()
        Load(XmlFile)
    End Sub
#End Region '===============================================================================================

#Region "Eigenschaften" '==================================================================================

    Property XmlFile() As String
        Get
            Return _XmlFile
        End Get
        Set(ByVal value As String)
            _XmlFile = value
        End Set
    End Property

#End Region '===============================================================================================

#Region "Methoden" '=======================================================================================

    Sub ReLoad()
        If XmlFile = "" Then
            Throw New Exception(XmlFileNotSet)
        End If
        Load(XmlFile)
    End Sub
    ''' <summary>
    ''' When the file does not exist, the document keeps whatever it held before (empty for a new
    ''' instance), yet the path is still stored and the object marked as loaded, so a later Save
    ''' creates the file at that path.
    ''' </summary>
    Sub Load(ByVal XmlDatei As String)
        If IO.File.Exists(XmlDatei) = False Then

        Else
            _XmlDoc.Load(XmlDatei)
        End If
        XmlFile = XmlDatei
            _IsLoad = True
    End Sub
    Sub Save()
        If XmlFile = "" Then
            Throw New Exception(XmlFileNotSet)
        End If
        Save(XmlFile)
    End Sub
    ''' <summary>
    ''' Writes to the given path without changing XmlFile, so ReLoad and Save() keep using the
    ''' stored path.
    ''' </summary>
    Sub Save(ByVal xmlDatei As String)
        _XmlDoc.Save(xmlDatei)
    End Sub
#End Region '===============================================================================================

#Region "Procedure & Funktionen" '=========================================================================

    ''' <summary>
    ''' Builds a detached Programm element owned by xmlDoc, which the caller must append. An
    ''' argument equal to its own attribute name, e.g. Attribut2 = "Attribut2", is stored as an
    ''' empty string; any other value is stored verbatim.
    ''' </summary>
    Function ErstelleProgramm(ByVal ProgrammName As String, ByVal ProgrammPfad As String, _
                                  ByVal Attribut1 As String, ByVal Attribut2 As String, ByVal Attribut3 As String, ByVal xmlDoc As XmlDocument) As XmlElement
        Dim NewProgramm As XmlElement = xmlDoc.CreateElement("Programm")
        NewProgramm.SetAttribute("ProgrammName", ProgrammName)
        NewProgramm.SetAttribute("ProgrammPfad", ProgrammPfad)
        If Attribut1 = "Attribut1" Then
            NewProgramm.SetAttribute("Attribut1", "")
        Else : NewProgramm.SetAttribute("Attribut1", Attribut1)
        End If
        If Attribut2 = "Attribut2" Then
            NewProgramm.SetAttribute("Attribut2", "")
        Else : NewProgramm.SetAttribute("Attribut2", Attribut2)
        End If
        If Attribut3 = "Attribut3" Then
            NewProgramm.SetAttribute("Attribut3", "")
        Else : NewProgramm.SetAttribute("Attribut3", Attribut3)
        End If
        Return NewProgramm
    End Function

    Sub FillMenu(ByVal Item As MenuItem)
        If _IsLoad = False Then
            Throw New Exception(XmlFileNotLoad)
        End If
        ' Old entries are removed first so that repeated calls do not duplicate them.
        Item.MenuItems.Clear()
        Dim Programme As XmlNodeList = _XmlDoc.GetElementsByTagName("Programm")
        For Each Node As XmlNode In Programme
            ' The menu text is the program name, which Programm_Click later uses as the lookup
            ' key.
            Item.MenuItems.Add(Node.Attributes("ProgrammName").Value, AddressOf Programm_Click)
        Next
    End Sub
    ''' <summary>
    ''' Matching is by text, so every Programm whose name equals the clicked entry's text is
    ''' started. Empty resolved arguments are skipped entirely and later ones move up: with
    ''' Attribut1 empty and Attribut2 = x, the program receives x as its first argument.
    ''' </summary>
    Private Sub Programm_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Programme As XmlNodeList = _XmlDoc.GetElementsByTagName("Programm")
        For Each Node As XmlNode In Programme
            If sender.Text = Node.Attributes("ProgrammName").Value Then
                Dim Attribut1 As String = SetAttribut(Node.Attributes("Attribut1").Value)
                Dim Attribut2 As String = SetAttribut(Node.Attributes("Attribut2").Value)
                Dim Attribut3 As String = SetAttribut(Node.Attributes("Attribut3").Value)
                ' Each argument is appended with a leading space and wrapped in quotes, so
                ' resolved values a and b give the command line ` "a" "b"`.
                Dim Attribute As String = ""
                If Attribut1 <> "" Then
                    Attribute = " """ & EscapeArgument(Attribut1) & """"
                End If
                If Attribut2 <> "" Then
                    Attribute = Attribute & " """ & EscapeArgument(Attribut2) & """"
                End If
                If Attribut3 <> "" Then
                    Attribute = Attribute & " """ & EscapeArgument(Attribut3) & """"
                End If
                Process.Start(Node.Attributes("ProgrammPfad").Value, Attribute)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Prepares a value for placement inside double quotes under the usual Windows command-line
    ''' parsing rules. Backslashes directly before a quote are doubled and the quote is escaped, so
    ''' a\"b becomes a\\\"b. Trailing backslashes are doubled, so C:\Tools\ becomes C:\Tools\\ and
    ''' does not escape the closing quote the caller adds.
    ''' </summary>
    Private Function EscapeArgument(ByVal Wert As String) As String
        Dim Ergebnis As String = Text.RegularExpressions.Regex.Replace(Wert, "(\\*)""", "$1$1\""")
        Return Text.RegularExpressions.Regex.Replace(Ergebnis, "(\\+)$", "$1$1")
    End Function
    Sub SaveTreeView(ByVal Bäumchen As TreeView)
        ' Re-reads the file so the root element comes from disk before it is cleared; throws if no
        ' path is set.
        ReLoad()
        ' RemoveAll drops both the child elements and the attributes of the root.
        _XmlDoc.DocumentElement.RemoveAll()
        ' Expects the layout FillTreeView builds: under the first top node, each child holds the
        ' name at index 0 and the path at index 1. Index 2 holds a node with the three argument
        ' values; a node with fewer children makes the indexing fail.
        For Each knoten As TreeNode In Bäumchen.Nodes(0).Nodes
            Dim newnode As XmlNode = ErstelleProgramm(knoten.Nodes(0).Text, knoten.Nodes(1).Text, _
                                                      knoten.Nodes(2).Nodes(0).Text, knoten.Nodes(2).Nodes(1).Text, _
                                                      knoten.Nodes(2).Nodes(2).Text, _XmlDoc)
            _XmlDoc.DocumentElement.AppendChild(newnode)
        Next
        Save()

    End Sub
    ''' <summary>
    ''' Adds a new Programme root on every call without clearing existing nodes. Each program node
    ''' is labelled with its name and repeats the name as its first child, next to the path and an
    ''' Attribute node holding the three arguments.
    ''' </summary>
    Sub FillTreeView(ByVal Bäumchen As TreeView)
        ReLoad()
        Dim Hauptknoten As TreeNode = Bäumchen.Nodes.Add("Programme")
        Dim Unterknoten As TreeNode

        Dim Programme As XmlNodeList = _XmlDoc.GetElementsByTagName("Programm")
        For Each Node As XmlNode In Programme
            Unterknoten = Hauptknoten.Nodes.Add(Node.Attributes.GetNamedItem("ProgrammName").Value)
            Unterknoten.Nodes.Add(Node.Attributes.GetNamedItem("ProgrammName").Value)
            Unterknoten.Nodes.Add(Node.Attributes("ProgrammPfad").Value)
            Unterknoten = Unterknoten.Nodes.Add("Attribute")
            Unterknoten.Nodes.Add(Node.Attributes.GetNamedItem("Attribut1").Value)
            Unterknoten.Nodes.Add(Node.Attributes.GetNamedItem("Attribut2").Value)
            Unterknoten.Nodes.Add(Node.Attributes.GetNamedItem("Attribut3").Value)
        Next
    End Sub
    ''' <summary>
    ''' Turns a bracketed placeholder into the matching field of the current address card. Any text
    ''' that is not one of the listed placeholders is returned unchanged, so literal arguments pass
    ''' straight through.
    ''' </summary>
    Private Function SetAttribut(ByVal Attribut As String) As String
        ' Before the first call there is no card: each caller field in brackets, [ID] too, counts
        ' as empty and is left out.
        If mConstanten.Adresskarte Is Nothing AndAlso Attribut.StartsWith("[") AndAlso Attribut.EndsWith("]") Then Return ""
        Select Case Attribut
            Case "[ID]"
                ' An empty ID yields the literal text "Nothing", not an empty string, so the
                ' argument is still passed.
                If mConstanten.Adresskarte.ID <> "" Then
                    Return mConstanten.Adresskarte.ID
                Else : Return "Nothing"
                End If
            Case "[Anrede]"
                Return mConstanten.Adresskarte.Anrede
            Case "[Bild]"
                Return mConstanten.Adresskarte.Bild
            Case "[Bundesland]"
                Return mConstanten.Adresskarte.Bundesland
            Case "[Email]"
                Return mConstanten.Adresskarte.Email
            Case "[Alt. Email]"
                Return mConstanten.Adresskarte.Email2
            Case "[Fax]"
                Return mConstanten.Adresskarte.Fax
            Case "[Alt. Fax]"
                Return mConstanten.Adresskarte.Fax2
            Case "[Firma]"
                Return mConstanten.Adresskarte.Firma
            Case "[Geburtsdatum]"
                Return mConstanten.Adresskarte.Geburtsdatum
            Case "[Telefon Geschäft]"
                Return mConstanten.Adresskarte.GeschäftlichTel
            Case "[Telefon Privat]"
                Return mConstanten.Adresskarte.PrivatTel
            Case "[Telefon Mobil]"
                Return mConstanten.Adresskarte.MobilTel
            Case "[Land]"
                Return mConstanten.Adresskarte.Land
            Case "[Lokale Nebenstelle]"
                Return mConstanten.Adresskarte.LokaleNebenstelle
            Case "[Ort]"
                Return mConstanten.Adresskarte.Ort
            Case "[Postleitzahl]"
                Return mConstanten.Adresskarte.PLZ
            Case "[SMS/Pager]"
                Return mConstanten.Adresskarte.SmsPager
            Case "[Strasse]"
                Return mConstanten.Adresskarte.Strasse
            Case "[Titel]"
                Return mConstanten.Adresskarte.Titel
            Case "[Voicebox]"
                Return mConstanten.Adresskarte.VoiceBox
            Case "[VoIP Adresse]"
                Return mConstanten.Adresskarte.VoIPadresse
            Case "[VoIP Nummer]"
                Return mConstanten.Adresskarte.VoIPnummer
            Case "[Alt. Vorname]"
                Return mConstanten.Adresskarte.Vorname2
            Case "[Website]"
                Return mConstanten.Adresskarte.Website
            Case "[Zusatz]"
                Return mConstanten.Adresskarte.Zusatz
            Case "[Vorname]"
                Return mConstanten.Adresskarte.Vorname
            Case "[Nachname]"
                Return mConstanten.Adresskarte.Nachname
            Case "[Angezeigter Name]"
                Return mConstanten.Adresskarte.Angezeigtername
            Case "[Eingehende Rufnummer]"
                Return mConstanten.Adresskarte.CallNumber
            Case Else
                Return Attribut
        End Select
    End Function

#End Region '===============================================================================================

End Class
End Namespace
