Imports System.Xml
Imports System.IO
Imports System.Collections.Specialized
#Region "importier Namensräume für die Verschlüsselung"
Imports System.Security.Cryptography
Imports System.Text
#End Region

''' <summary>
''' Konfigurationsdatei-Manager (zur Ablage von Verschlüsselten Daten
''' </summary>
''' <remarks>
''' Accepts files in the following format:
''' 
''' <?xml version="1.0" encoding="UTF-8"?>
''' <configuration>
'''     <appSettings>
'''         <add key="Key1" value="Value1"/>
'''         <add key="Key2" value="Value2"/>
'''     </appSettings>
''' </configuration>
''' 
''' </remarks>
Public Class configmanager
    Private _configFile As String
    Private _xmlDoc As XmlDocument
    Private _appNode As XmlNode

    ''' <summary>
    ''' Initiate the Config Mgr; checks to ensure the file exists and throws FileNotFoundException if not
    ''' </summary>
    ''' <param name="cfgfile">The path and file name of the config file to use</param>
    Public Sub New(ByVal cfgfile As String)
        ' The file only has to exist here. It is not read until Open is called.
        If Not System.IO.File.Exists(cfgfile) Then
            Throw New FileNotFoundException
        End If

        _configFile = cfgfile
    End Sub

    ''' <summary>
    ''' Open and parse the configuration file
    ''' Finds the appSettings node to be used by other functions
    ''' </summary>
    ''' <returns>Returns true if opened successfully, false otherwise.</returns>
    Public Function Open() As Boolean
        ' The poll timer and the reload thread both open the file: one Open at a time, so
        ' neither loads into or selects from the other's half-loaded document.
        SyncLock Me
            _xmlDoc = New XmlDocument
            ' Malformed XML makes Load throw rather than return False. Only a missing appSettings
            ' section gives False.
            _xmlDoc.Load(_configFile)

            ' The path is relative to the document, so the root element must be named
            ' configuration. Every other member uses _appNode, so Open must succeed before any of
            ' them is called.
            _appNode = _xmlDoc.SelectSingleNode("configuration/appSettings")

            If _appNode Is Nothing Then
                'There's a problem with the configuration file 
                Return False
            Else
                Return True
            End If
        End SyncLock
    End Function

    ''' <summary>
    ''' Save the configuration file
    ''' </summary>
    ''' <remarks>Make sure to call Save() if modifications were made</remarks>
    Public Sub Save()
        _xmlDoc.Save(_configFile)
    End Sub

    ''' <summary>
    ''' Return a list of all keys present in the appSettings node
    ''' </summary>
    ''' <returns>String Array of all keys present in the appSettings node</returns>
    Public Function ListKeys() As String()
        Dim _retval As String()
        Dim _str As New StringCollection
        Dim _xNode As XmlNode

        ' With no child nodes this returns Nothing, not an empty array. Callers must check for
        ' Nothing.
        If Not _appNode.HasChildNodes Then
            Return Nothing
        End If

        For Each _xNode In _appNode.ChildNodes
            If _xNode.Name = "add" Then
                ' Every add element must carry a key attribute, or this line throws.
                _str.Add(_xNode.Attributes("key").Value)
            End If
        Next

        ' If children exist but none is an add element, Count is 0 and the upper bound -1
        ' gives an empty array.
        ReDim _retval(_str.Count - 1)
        _str.CopyTo(_retval, 0)
        Return _retval
    End Function

    ''' <summary>
    ''' Do a listing key by key and check if the key exists
    ''' </summary>
    ''' <param name="keyname">Key to check</param>
    ''' <returns>True if key exists, false otherwise</returns>
    Public Function KeyExists(ByVal keyname As String) As Boolean
        Dim _xNode As XmlNode

        If Not _appNode.HasChildNodes Then
            ' In a Boolean function Nothing converts to False, so an empty section reports
            ' that the key is missing.
            Return Nothing
        End If

        For Each _xNode In _appNode.ChildNodes
            If _xNode.Name = "add" Then
                If _xNode.Attributes("key").Value = keyname Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Get the value associated with a specific key
    ''' </summary>
    ''' <param name="keyname">Key to return value from</param>
    ''' <returns>Value of key, if key is present, null otherwise</returns>
    Public Function GetValue(ByVal keyname As String) As String
        Dim _xNode As XmlNode

        If Not _appNode.HasChildNodes Then
            Return Nothing
        End If

        For Each _xNode In _appNode.ChildNodes
            If _xNode.Name = "add" Then
                If _xNode.Attributes("key").Value = keyname Then
                    Return _xNode.Attributes("value").Value
                End If
            End If
        Next

        ' A missing key gives Nothing, which callers can tell apart from a stored empty value.
        Return Nothing
    End Function

    ''' <summary>
    ''' Sets a key to a particular value.  If the key exists, it updates the value.  If it doesn't,
    ''' it creates the key and sets the value.
    ''' </summary>
    ''' <param name="keyname">Key to set</param>
    ''' <param name="val">New value of the key</param>
    ''' <remarks>Make sure you call Save() if you're modifying in memory dom directly</remarks>
    Public Sub SetValue(ByVal keyname As String, ByVal val As String)
        Dim _xElement As XmlElement
        Dim _xNode As XmlNode

        ' Every add element with this key is updated, so duplicate keys all get the new value.
        ' A new key is appended last. Either change stays in memory until Save.
        If KeyExists(keyname) Then
            For Each _xNode In _appNode.ChildNodes
                If _xNode.Name = "add" Then
                    If _xNode.Attributes("key").Value = keyname Then
                        _xNode.Attributes("value").Value = val
                    End If
                End If
            Next
        Else
            _xElement = _xmlDoc.CreateElement("add")
            _xElement.SetAttribute("key", keyname)
            _xElement.SetAttribute("value", val)
            _appNode.AppendChild(_xElement)
        End If
    End Sub
#Region "Funktionen für die Verschlüsselung"

    ''' <summary>
    '''Diese Funktion verschlüsselt eine Zeichenkette und gibt das Ergebnis als verschlüsselte Zeichenkette zurück
    ''' </summary>
    ''' <param name="msg">Uncodierter Klartext, der verschlüsselt werden soll</param>
    ''' <returns>Codierte Zeichenkette</returns>
    Public Function verschlüsseln(ByVal msg As String) As String
        Try
            Dim mdvEncryption As New RijndaelManaged
            Dim mdvMD5CryptoProvider As New MD5CryptoServiceProvider
            Dim KeyBytes As Byte()
            ' MD5 always yields 16 bytes, so this is a 128-bit key. entschlüsseln hashes the
            ' same text the same way; if one side changes, stored values can no longer be
            ' decrypted.
            KeyBytes = mdvMD5CryptoProvider.ComputeHash(Encoding.UTF8.GetBytes("YOUR_ENCRYPTION_KEY"))
            mdvMD5CryptoProvider.Clear()
            mdvEncryption.Key = KeyBytes
            ' A fresh IV per call makes the same plaintext produce a different string each
            ' time.
            mdvEncryption.GenerateIV()
            Dim ivByte() As Byte = mdvEncryption.IV
            Dim objMemoryStream As New System.IO.MemoryStream
            ' The IV is written ahead of the ciphertext, so the stored text is Base64 of 16 IV
            ' bytes followed by the cipher blocks. For example, a 5-byte message pads to 16
            ' bytes, giving 32 bytes and 44 Base64 characters.
            objMemoryStream.Write(ivByte, 0, ivByte.Length)
            Dim objCryptoStream As New CryptoStream(objMemoryStream, _
                        mdvEncryption.CreateEncryptor, System.Security.Cryptography.CryptoStreamMode.Write)
            Dim ClearBytes As Byte()
            ClearBytes = Encoding.UTF8.GetBytes(msg)
            objCryptoStream.Write(ClearBytes, 0, ClearBytes.Length)
            ' This writes the final padded block. It must come before ToArray, or the last
            ' block is missing.
            objCryptoStream.FlushFinalBlock()
            Dim CipherBytes As Byte()
            CipherBytes = objMemoryStream.ToArray()

            Dim str As String
            str = Convert.ToBase64String(CipherBytes)

            objCryptoStream.Close()
            mdvEncryption.Clear()
            Return str

        Catch ex As Exception
            ' Even an empty message encrypts to the IV plus one padding block, so an empty
            ' string here only signals failure.
            Return ("")
        End Try
    End Function

    ''' <summary>
    ''' Diese Funktion liest eine verschlüsselte Zeichenkette und gibt das Ergebnis als unverschlüsselte Zeichenkette zurück
    ''' </summary>
    ''' <param name="msg">Codiert vorliegender Text, der entschlüsselt werden soll</param>
    ''' <returns>Zurückgegeben wird ein entschlüsselter Klartext als Zeichenkette</returns>
    Public Function entschlüsseln(ByVal msg As String) As String
        Try
            Dim mdvEncryption As New RijndaelManaged
            ' This must equal the IV length written by verschlüsseln, which is one 128-bit
            ' block.
            Dim intIVFieldsize As Integer = 16
            Dim mdvMD5CryptoProvider As New MD5CryptoServiceProvider
            Dim KeyBytes As Byte()
            KeyBytes = mdvMD5CryptoProvider.ComputeHash(Encoding.UTF8.GetBytes("YOUR_ENCRYPTION_KEY"))
            mdvMD5CryptoProvider.Clear()
            ' Invalid Base64, a different key or damaged data all throw and end in the
            ' empty-string result.
            Dim CipherBytes As Byte() = Convert.FromBase64String(msg)
            Dim objMemoryStream As New System.IO.MemoryStream(CipherBytes)
            Dim ivByte(15) As Byte
            ' Reading the IV leaves the stream positioned at the first cipher block, where the
            ' CryptoStream starts reading.
            objMemoryStream.Read(ivByte, 0, intIVFieldsize)
            mdvEncryption.IV = ivByte
            mdvEncryption.Key = KeyBytes
            Dim objCryptoStream As New CryptoStream(objMemoryStream, _
                mdvEncryption.CreateDecryptor, System.Security.Cryptography.CryptoStreamMode.Read)
            ' After padding is removed the plaintext is never longer than the ciphertext, so
            ' this buffer is large enough. ClearLen gives the real length.
            Dim ClearBytes(CInt(objMemoryStream.Length - intIVFieldsize)) As Byte
            Dim ClearLen As Integer
            ClearLen = objCryptoStream.Read(ClearBytes, 0, ClearBytes.Length)
            entschlüsseln = (Encoding.UTF8.GetString(ClearBytes, 0, ClearLen))
            objCryptoStream.Close()
            mdvEncryption.Clear()
        Catch ex As Exception
            entschlüsseln = ("")
        End Try
    End Function

#End Region

End Class
