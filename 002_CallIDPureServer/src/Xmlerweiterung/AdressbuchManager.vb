Imports System.Xml
Imports System.IO
Imports System.Windows.Forms

Namespace Xmlerweiterung
    Public Class Adressbuchmanager
        ''' <summary>
        ''' All state is Shared. Constructing a new instance points every shared method at the
        ''' newest file.
        ''' </summary>
        Private Shared _xmlFile As String
        Private Shared _xmlDoc As XmlDocument
        Private Shared _appNode As XmlNode

        ''' <summary>
        ''' Initialisieren des Xml-Dokument-Managers
        ''' </summary>
        ''' <param name="xmlDatei">Angabe der zu verwendenden Xml-Datei</param>
        ''' <remarks>Kontrolle ob Datei vorhanden</remarks>
        Public Sub New(ByVal xmlDatei As String)
            If Not File.Exists(xmlDatei) Then
                Throw New FileNotFoundException
            End If

            _xmlFile = xmlDatei
        End Sub
        ''' <summary>
        ''' Initialisieren des Xml-Dokument-Managers
        ''' </summary>
        ''' <param name="xmlDatei">Angabe der zu verwendenden XML-Datei</param>
        ''' <param name="StammElement">Angabe des Stammelementes</param>
        ''' <param name="erstellen">Ja wenn die Datei erstellt werden soll, nein wenn eine Ausnahme gesendet werden soll</param>
        Public Sub New(ByVal xmlDatei As String, ByVal StammElement As String, ByVal erstellen As Boolean)
            If Not File.Exists(xmlDatei) Then
                ' A missing file is created with the given root element only when erstellen is
                ' True. Otherwise it throws.
                If Not erstellen Then Throw New FileNotFoundException
                _xmlFile = xmlDatei
                erstelleXmlDatei(_xmlFile, StammElement)
            End If
            _xmlFile = xmlDatei
        End Sub
        ''' <summary>
        ''' Erstellt eine XmlDatei mit einem Stammelement
        ''' </summary>
        ''' <param name="Datei">Der Name der zu erstellenden Datei</param>
        ''' <param name="StammElement">Das zu erstellende Stammelement</param>
        ''' <remarks>Ein neues Dokument wird mit einem angegebenen Element angelegt</remarks>
        Private Shared Sub erstelleXmlDatei(ByVal Datei As String, ByVal StammElement As String)
            ' Any existing file is overwritten and written as UTF-16, with standalone="yes" in the
            ' declaration.
            Dim Dokument As New XmlTextWriter(Datei, System.Text.Encoding.Unicode)
            Dokument.WriteStartDocument(True)
            Dokument.WriteStartElement(StammElement)
            Dokument.WriteEndElement()
            Dokument.WriteEndDocument()
            Dokument.Flush()
            Dokument.Close()
        End Sub
        ''' <summary>
        ''' Öffnet eine Xml-Datei und prüft auf Dateiintegrität
        ''' </summary>
        Public Shared Sub Öffnen()
            _xmlDoc = New XmlDocument
            ' Öffnen must run before any other shared method, since they all use _xmlDoc.
            _xmlDoc.Load(_xmlFile)
        End Sub
        ''' <summary>
        ''' Löscht alle Elemente im DOM-Speicher
        ''' </summary>
        Public Shared Sub AllesLöschen()
            ' Only the in-memory document is cleared. The file changes only on Speichern.
            _xmlDoc.RemoveAll()
        End Sub
        ''' <summary>
        ''' Speichert die Xml-Datei
        ''' </summary>
        Public Shared Sub Speichern()
            _xmlDoc.Save(_xmlFile)
        End Sub
        ''' <summary>
        ''' Direktes einlesen einer Nodeliste mithilfe des Elementnamens
        ''' </summary>
        ''' <param name="Knotenname">Der Name des Knotens dessen Inhalt abgefragt werden soll</param>
        ''' <param name="Attributname">Welches Attribut des Elementes gelefert werden soll</param>
        ''' <returns>eine Arraylist mit den Angeforderten Elementen</returns>
        ''' <remarks>Gibt eine Xmlnodeliste in eine ArrayListe zurück und liefert diese als Ergebnis</remarks>
        Public Shared Function GetNodeList(ByVal Knotenname As String, ByVal Attributname As String) As ArrayList
            Dim Liste As New ArrayList
            ' Matching elements are found at any depth, not only directly under the root.
            Dim nodeList As XmlNodeList = _xmlDoc.GetElementsByTagName(Knotenname)
            For Each node As XmlNode In nodeList
                ' Every matching element must carry the attribute, or this line throws.
                Liste.Add(node.Attributes(Attributname).Value)
            Next
            Return Liste
        End Function
        ''' <summary>
        ''' Direktes befüllen einer Listbox mithilfe einer Xml-Knotenliste
        ''' </summary>
        ''' <param name="Knotenname">Der Name des Knotens dessen Inhalt Gefüllt werden soll</param>
        ''' <param name="Attributname">Welches Attribut des Elementes genutzt werden soll</param>
        ''' <param name="orgListbox">Die zu Befüllende Listbox</param>
        ''' <param name="ListboxClear">Soll die Listbox vorher geleert werden?</param>
        ''' <remarks>Weist einer Listbox die Daten einer Xml-Nodeliste zu</remarks>
        Public Shared Sub GetNodeList_into_Listbox(ByVal Knotenname As String, ByVal Attributname As String, ByVal orgListbox As ListBox, ByVal ListboxClear As Boolean)
            orgListbox.BeginUpdate()
            ' When ListboxClear is False, entries are appended, so repeated calls duplicate them.
            If ListboxClear Then orgListbox.Items.Clear()
            Dim nodeList As XmlNodeList = _xmlDoc.GetElementsByTagName(Knotenname)
            For Each node As XmlNode In nodeList
                orgListbox.Items.Add(node.Attributes(Attributname).Value)
            Next
            orgListbox.EndUpdate()

        End Sub
        ''' <summary>
        ''' Direktes befüllen einer Listbox mithilfe einer Xml-Knotenliste
        ''' </summary>
        ''' <param name="Knotenname">Der Name des Knotens dessen Inhalt Gefüllt werden soll</param>
        ''' <param name="Attributname">Welches Attribut des Elementes genutzt werden soll</param>
        ''' <param name="orgListbox">Die zu Befüllende Listbox</param>
        ''' <remarks>Weist einer Listbox die Daten einer Xml-Nodeliste zu</remarks>
        Public Shared Sub GetNodeList_into_Listbox(ByVal Knotenname As String, ByVal Attributname As String, ByVal orgListbox As ListBox)
            ' This overload never clears the list box and always appends.
            orgListbox.BeginUpdate()
            Dim nodeList As XmlNodeList = _xmlDoc.GetElementsByTagName(Knotenname)
            For Each node As XmlNode In nodeList
                orgListbox.Items.Add(node.Attributes(Attributname).Value)
            Next
            orgListbox.EndUpdate()
        End Sub
        ''' <summary>
        ''' Speichert die Liste der geöffneten Adressbücher
        ''' </summary>
        ''' <param name="Listbox">Listbox als Datenlieferant</param>
        Public Shared Sub SpeicherAdressbücher(ByVal Listbox As ListBox)
            AllesLöschen()
            ' The file is rebuilt from scratch with root Adressbücher, discarding all earlier
            ' content. Reopening it makes DocumentElement that new root.
            erstelleXmlDatei(_xmlFile, "Adressbücher")
            Öffnen()
            For Each Adressbuch In Listbox.Items
                Dim newXmlNode As XmlElement = _xmlDoc.CreateElement("Adressbuch")
                newXmlNode.SetAttribute("Pfad", Adressbuch)
                _xmlDoc.DocumentElement.AppendChild(newXmlNode)
            Next
            ' The saved file holds one Adressbuch element per list box item, in list order.
            Speichern()
        End Sub
    End Class
End Namespace
