Imports System.Xml
Imports System.Collections.Specialized
Imports System.IO

''' <summary>
''' Wraps the appSettings section of an XML config file, where each setting is an "add" element with
''' "key" and "value" attributes. Open must return True before any other member is used, because
''' they all read _appNode.
''' </summary>
Public Class configmanager
    Private _configFile As String
    Private _xmlDoc As XmlDocument
    Private _appNode As XmlNode

    ' Konstruktor
    Public Sub New(ByVal cfgfile As String)
        ' A missing file is rejected here, at construction, rather than later in Open.
        If Not File.Exists(cfgfile) Then
            Throw New FileNotFoundException
        End If
        _configFile = cfgfile
    End Sub

    ' Öffnet die config-Datei und liest sie ein
    Public Function Open() As Boolean
        ' Erzeuge ein Document-Objekt
        _xmlDoc = New XmlDocument

        ' Lade die angegebene Config-Datei
        _xmlDoc.Load(_configFile)

        ' Finde den appSettings-Knoten
        _appNode = _xmlDoc.SelectSingleNode("configuration/appSettings")

        ' Der Abschnitt https://msdn2.microsoft.com/en-us/library/bf08h2t3(VS.80).aspx" appSettings ist die generische Sektion zur 
        ' Ablage von Anwendungseinstellungen (key/value).
        If _appNode Is Nothing Then
            ' False means the file parsed but has no configuration/appSettings node. The key
            ' methods must not be called then.
            Return False
        End If
        Return True
    End Function

    ' Speichert die Änderungen in die Config-Datei
    Public Sub Save()
        ' Writes the whole document back, including keys added by SetValue. Nothing reaches the
        ' file until this is called.
        _xmlDoc.Save(_configFile)
    End Sub

    ' Listet alle Schluessel aus dem appSettings-Bereich auf
    Public Function ListKeys() As String()
        Dim keys As New StringCollection

        ' An empty section gives Nothing here, not an empty array.
        If Not _appNode.HasChildNodes Then
            Return Nothing
        End If

        Dim appnodes As XmlNode

        ' Durchlaufe die Node-Collection und baue Liste auf
        For Each appnodes In _appNode.ChildNodes
            If appnodes.Name = "add" Then
                keys.Add(appnodes.Attributes("key").Value)
            End If
        Next

        ' Liste als String-Array zurueckliefern
        Dim strlist(keys.Count - 1) As String
        keys.CopyTo(strlist, 0)
        Return strlist
    End Function

    ' Prüft, ob der uebergebene Key in der Datei existiert
    Public Function KeyExists(ByVal keyname As String) As Boolean
        If Not _appNode.HasChildNodes Then Return False

        Dim appnodes As XmlNode

        For Each appnodes In _appNode.ChildNodes
            If appnodes.Name = "add" Then
                If appnodes.Attributes("key").Value = keyname Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    ' Liefert den Wert des uebergebenen Keys zurueck oder "Nothing", wenn 
    ' Key nicht vorhanden ist
    Public Function GetValue(ByVal keyname As String) As String
        If Not _appNode.HasChildNodes Then Return Nothing

        ' Durchsuche die childnodes
        Dim appnodes As XmlNode

        For Each appnodes In _appNode.ChildNodes
            If appnodes.Name = "add" Then
                ' When a key appears more than once, the first "add" element wins.
                If appnodes.Attributes("key").Value = keyname Then
                    Return appnodes.Attributes("value").Value
                End If
            End If
        Next

        ' wenn wir hier angekommen sind, existiert der key wohl nicht
        Return Nothing
    End Function

    ' Setzt einen Key auf den uebergebenen Wert. Wenn der Key nicht existiert, wird
    ' er angelegt
    Public Sub SetValue(ByVal keyname As String, ByVal val As String)
        ' Every "add" with this key is updated, so duplicate entries stay equal.
        If KeyExists(keyname) Then
            ' Key existiert, neuen Wert setzen
            Dim appnodes As XmlNode
            For Each appnodes In _appNode.ChildNodes
                If appnodes.Name = "add" Then
                    If appnodes.Attributes("key").Value = keyname Then
                        appnodes.Attributes("value").Value = val
                    End If
                End If
            Next
        Else
            ' Key existiert nicht, neu anlegen und auf gewünschten Wert setzen
            Dim elm As XmlElement
            elm = _xmlDoc.CreateElement("add")
            elm.SetAttribute("key", keyname)
            elm.SetAttribute("value", val)
            ' New keys go to the end of the section and stay in memory until Save.
            _appNode.AppendChild(elm)
        End If
    End Sub

End Class
