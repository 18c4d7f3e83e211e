' Stand-in for the groupware server's API (namespace DvApi32, created with
' CreateObject("DVOBJAPILib.DvISEAPI")), which can't be had here. It works over a folder of this
' machine named by the environment variable DVAPI_ROOT (created when missing): archives are folders
' under it, an entry is a file "<name>.001" holding named fields, and its attachments are files
' beside it. Only the members that the two programs call are here.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml

Namespace DvApi32

    Public Enum DvLoginOptions
        DvLOWithoutSync
        DvLoginOptionCheckWarnings
        dvLoginDebugMode
        dvLoginNoProfile
        dvLoginOptionsExclusiveModeOnline
        DvAutoLogon
        dvLoginNoGuiMode
    End Enum

    Public Enum DvArchiveTypes
        dvArcTypeDefault
        dvUserArchive
        DvArchive
    End Enum

    Public Enum DvItemTypes
        dvMessage
        dvitReceivedMail
    End Enum

    Public Interface IApplication
        Function Logon(Server As String, UserName As String, Password As String, Reserved1 As String, Reserved2 As String, Mode As String) As Account
    End Interface

    Public Interface DavidAPI
        Inherits IApplication
        Property LoginOptions As DvLoginOptions
        ReadOnly Property MajorVersion As Integer
        Overloads Function Logon() As Account
    End Interface

    ''' <summary>
    ''' The class that CreateObject finds by its ProgId. Logon without a user name logs the current
    ''' user on; a named user must stand with that password in the root's accounts.txt, one
    ''' "user=password" a line.
    ''' </summary>
    <ComVisible(True), ProgId("DVOBJAPILib.DvISEAPI")>
    Public Class DavidAPIClass
        Implements DavidAPI

        Public Property LoginOptions As DvLoginOptions Implements DavidAPI.LoginOptions

        Public ReadOnly Property MajorVersion As Integer Implements DavidAPI.MajorVersion
            Get
                ' Fixed at 12 in this stub, whatever is installed, whereas the real property
                ' reports the major version of the installed server API.
                Return 12
            End Get
        End Property

        Public Function Logon() As Account Implements DavidAPI.Logon
            Return Logon("", "", "", "", "", "")
        End Function

        Public Function Logon(Server As String, UserName As String, Password As String, Reserved1 As String, Reserved2 As String, Mode As String) As Account Implements IApplication.Logon
            Dim root As String = Store.Root()
            If String.IsNullOrEmpty(UserName) Then Return New Account(Environment.UserName)
            Dim accounts As String = Path.Combine(root, "accounts.txt")
            If File.Exists(accounts) AndAlso File.ReadAllLines(accounts).Contains(UserName & "=" & Password) Then
                Return New Account(UserName)
            End If
            Throw New UnauthorizedAccessException("Logon failed: unknown user or wrong password.")
        End Function
    End Class

    Friend Module Store
        Function Root() As String
            Dim folder As String = Environment.GetEnvironmentVariable("DVAPI_ROOT")
            If String.IsNullOrEmpty(folder) Then Throw New InvalidOperationException("DVAPI_ROOT is not set.")
            Directory.CreateDirectory(folder)
            Return Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar)
        End Function

        ''' <summary>An absolute path or one relative to the root, with \ or /, any trailing separator dropped.</summary>
        Function Resolve(archivePath As String) As String
            Dim native As String = archivePath.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
            native = native.TrimEnd(Path.DirectorySeparatorChar)
            If Path.IsPathRooted(native) Then Return native
            Return Path.Combine(Root(), native)
        End Function
    End Module

    Public Class User
        Public ReadOnly Property Name As String

        Friend Sub New(userName As String)
            Name = userName
        End Sub
    End Class

    Public Class SiteInformation
        ''' <summary>
        ''' In this stub every account has the same fixed SiteID, whereas the real API reports the
        ''' site of the server that was logged on to.
        ''' </summary>
        Public ReadOnly Property SiteID As String = "1000-2000"
    End Class

    Public Class Account
        Public ReadOnly Property User As User
        Public ReadOnly Property SiteInformation As New SiteInformation
        Public ReadOnly Property Description As String = "DvApi32 stand-in"

        Friend Sub New(userName As String)
            User = New User(userName)
        End Sub

        Public ReadOnly Property DavidRoot As String
            Get
                Return Store.Root()
            End Get
        End Property

        Public Function GetArchive(archivePath As String) As Archive
            Dim folder As String = Store.Resolve(archivePath)
            If Not Directory.Exists(folder) Then Throw New DirectoryNotFoundException("Archive not found: " & archivePath)
            Return New Archive(folder)
        End Function

        ''' <summary>The default archive and the archive listing are root\archive, the user archive root\user\name.</summary>
        Public Function GetSpecialArchive(archiveType As DvArchiveTypes) As Archive
            Dim folder As String = Path.Combine(Store.Root(), "archive")
            If archiveType = DvArchiveTypes.dvUserArchive Then folder = Path.Combine(Store.Root(), "user", User.Name)
            Directory.CreateDirectory(folder)
            Return New Archive(folder)
        End Function

        Public ReadOnly Property GlobalAddressBook As AddressBook
            Get
                Return GetSpecialArchive(DvArchiveTypes.dvArcTypeDefault).AddressBook
            End Get
        End Property

        ''' <summary>
        ''' This stub's Logoff has an empty body and closes nothing, whereas the real API's Logoff
        ''' ends the session that Logon opened.
        ''' </summary>
        Public Sub Logoff()
        End Sub
    End Class

    Public Class Archive
        Public ReadOnly Property FullPath As String

        Friend Sub New(folder As String)
            FullPath = folder
        End Sub

        Public ReadOnly Property DisplayName As String
            Get
                Return Path.GetFileName(FullPath)
            End Get
        End Property

        ''' <summary>The archive's path below the root.</summary>
        Public ReadOnly Property ID As String
            Get
                Dim root As String = Store.Root()
                If FullPath.StartsWith(root & Path.DirectorySeparatorChar) Then Return FullPath.Substring(root.Length + 1)
                Return FullPath
            End Get
        End Property

        Public ReadOnly Property AddressBook As AddressBook
            Get
                Return New AddressBook(Me)
            End Get
        End Property

        Public ReadOnly Property Archives As List(Of Archive)
            Get
                Dim folders As String() = Directory.GetDirectories(FullPath)
                Array.Sort(folders, StringComparer.Ordinal)
                Return folders.Select(Function(folder) New Archive(folder)).ToList()
            End Get
        End Property

        Friend Function EntryFiles() As String()
            Dim files As String() = Directory.GetFiles(FullPath, "*.001")
            Array.Sort(files, StringComparer.Ordinal)
            Return files
        End Function

        ''' <summary>A number is the position in the archive, from 0; text names the entry, as its last path part.</summary>
        Public Function GetArchiveEntryByID(entryID As Object) As MessageItem2
            If TypeOf entryID Is String Then
                Dim name As String = CStr(entryID).Split("\"c, "/"c).Last()
                Dim file As String = Path.Combine(FullPath, name)
                If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Archive entry not found: " & name)
                Return New ArchiveEntry(Me, file)
            End If
            Dim files As String() = EntryFiles()
            Dim index As Integer = CInt(entryID)
            If index < 0 OrElse index >= files.Length Then Throw New ArgumentOutOfRangeException(NameOf(entryID), "No archive entry " & index)
            Return New ArchiveEntry(Me, files(index))
        End Function

        ''' <summary>
        ''' This stub ignores the item type and always starts an empty entry without a file, whereas
        ''' the real API creates an entry of the requested type.
        ''' </summary>
        Public Function CreateArchiveEntry(itemType As DvItemTypes) As MessageItem2
            Return New ArchiveEntry(Me, Nothing)
        End Function
    End Class

    Public Class AddressBook
        Public ReadOnly Property Archive As Archive

        Friend Sub New(owner As Archive)
            Archive = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Archive.EntryFiles().Length
            End Get
        End Property

        ''' <summary>
        ''' For any index in range this stub returns an empty Address that holds none of the entry's
        ''' data, whereas the real address book returns the address stored at that position.
        ''' </summary>
        Public Function Item(index As Integer) As Address
            If index < 0 OrElse index >= Count Then Throw New ArgumentOutOfRangeException(NameOf(index), "No address " & index)
            Return New Address
        End Function

        Public Function AddressCategories() As AddressCategories
            Return New AddressCategories
        End Function
    End Class

    Public Class Address
    End Class

    Public Class AddressCategories
    End Class

    Public Interface IMessageItem2
        Property Subject As String
        ReadOnly Property Fields As Fields
        ReadOnly Property Attachments As Attachments
        Sub Save()
    End Interface

    Public Interface MessageItem2
        Inherits IMessageItem2
    End Interface

    ''' <summary>
    ''' One entry: the file holds &lt;Field Name="…"&gt; and &lt;Attachment&gt; elements. FileName (the
    ''' archive's path, a backslash and the entry's name) and RecNo (its position from 1) are computed.
    ''' </summary>
    Friend Class ArchiveEntry
        Implements MessageItem2

        Private ReadOnly _archive As Archive
        Private _file As String
        Private ReadOnly _fields As New Fields
        Private ReadOnly _attachments As New Attachments

        Friend Sub New(owner As Archive, file As String)
            _archive = owner
            _file = file
            If file Is Nothing Then Return
            Dim doc As New XmlDocument
            doc.Load(file)
            For Each node As XmlElement In doc.DocumentElement.SelectNodes("Field")
                _fields(node.GetAttribute("Name")).Value = node.InnerText
            Next
            For Each node As XmlElement In doc.DocumentElement.SelectNodes("Attachment")
                _attachments.Items.Add(New Attachment(Path.Combine(owner.FullPath, node.InnerText)))
            Next
            Dim name As String = Path.GetFileNameWithoutExtension(file)
            _fields("FileName").Value = owner.FullPath & "\" & name
            _fields("RecNo").Value = CStr(Array.IndexOf(owner.EntryFiles(), file) + 1)
        End Sub

        Public Property Subject As String Implements IMessageItem2.Subject
            Get
                Return CStr(_fields("Subject").Value)
            End Get
            Set(value As String)
                _fields("Subject").Value = value
            End Set
        End Property

        Public ReadOnly Property Fields As Fields Implements IMessageItem2.Fields
            Get
                Return _fields
            End Get
        End Property

        Public ReadOnly Property Attachments As Attachments Implements IMessageItem2.Attachments
            Get
                Return _attachments
            End Get
        End Property

        ''' <summary>A new entry gets the next free number as its name; attachments are copied beside it.</summary>
        Public Sub Save() Implements IMessageItem2.Save
            If _file Is Nothing Then
                Dim number As Integer = _archive.EntryFiles().Length
                Do
                    number += 1
                    _file = Path.Combine(_archive.FullPath, number.ToString("D8") & ".001")
                Loop While File.Exists(_file)
            End If
            Dim name As String = Path.GetFileNameWithoutExtension(_file)
            Dim doc As New XmlDocument
            doc.AppendChild(doc.CreateElement("Entry"))
            For Each field As KeyValuePair(Of String, Field) In _fields.Items
                If field.Key = "FileName" OrElse field.Key = "RecNo" Then Continue For
                Dim node As XmlElement = doc.CreateElement("Field")
                node.SetAttribute("Name", field.Key)
                node.InnerText = CStr(field.Value.Value)
                doc.DocumentElement.AppendChild(node)
            Next
            For Each attachment As Attachment In _attachments.Items
                Dim target As String = attachment._Path
                If Path.GetDirectoryName(target) <> _archive.FullPath Then
                    target = Path.Combine(_archive.FullPath, name & "_" & attachment.Name)
                    File.Copy(attachment._Path, target, True)
                End If
                doc.DocumentElement.AppendChild(doc.CreateElement("Attachment")).InnerText = Path.GetFileName(target)
            Next
            doc.Save(_file)
        End Sub
    End Class

    Public Class Field
        Public Property Value As Object = ""
    End Class

    ''' <summary>Fields by name; a field code from an enum counts by its member's name.</summary>
    Public Class Fields
        Friend ReadOnly Items As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(index As Object) As Field
            Get
                Dim name As String = If(TypeOf index Is [Enum], index.ToString(), CStr(index))
                If Not Items.ContainsKey(name) Then Items(name) = New Field
                Return Items(name)
            End Get
        End Property
    End Class

    Public Class Attachment
        ''' <summary>The attachment's file.</summary>
        Public ReadOnly Property _Path As String
        Friend ReadOnly Property Name As String

        Friend Sub New(file As String, Optional displayName As String = Nothing)
            _Path = file
            Name = If(displayName, Path.GetFileName(file))
        End Sub

        ''' <summary>The file's extension in capitals, e.g. "JPG".</summary>
        Public ReadOnly Property FileType As String
            Get
                Return Path.GetExtension(_Path).TrimStart("."c).ToUpperInvariant()
            End Get
        End Property
    End Class

    Public Class Attachments
        Friend ReadOnly Items As New List(Of Attachment)

        Public Function Item(index As Integer) As Attachment
            Return Items(index)
        End Function

        Public Sub Add(file As String, name As String)
            If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Attachment not found: " & file)
            Items.Add(New Attachment(file, name))
        End Sub
    End Class

End Namespace
