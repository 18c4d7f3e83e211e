Imports System.Reflection
Imports System.Xml

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A groupware root for the API stand-in in a temporary folder, named by DVAPI_ROOT, and the server's
''' settings where it reads them: beside its executable, which under the test runner is the test host.
''' What is put there is taken away again on Dispose.
''' </summary>
Friend Class Umgebung
    Implements IDisposable

    Friend ReadOnly Wurzel As String = Path.Combine(Path.GetTempPath(), "dvapi-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Gesichert As New Dictionary(Of String, String)
    ''' <summary>Windows of the test, disposed first so that none of their timers outlives the root.</summary>
    Friend ReadOnly Fenster As New List(Of Form)

    Friend Sub New(ParamArray einstellungen() As String)
        Directory.CreateDirectory(Path.Combine(Wurzel, "Clients", "Windows", "Tapi"))
        Environment.SetEnvironmentVariable("DVAPI_ROOT", Wurzel)
        Dim werte As New Dictionary(Of String, String) From {{"interval", "0"}, {"log", ""}, {"mini", "False"}, {"UserLogin", "False"}, {"User", ""}, {"Pw", ""}, {"ZEntfernen", "0"}, {"ZHinzufügen", "False"}, {"Zeichen", ""}, {"InfoDatei", "True"}}
        For Each paar As String In einstellungen
            werte(paar.Split("="c)(0)) = paar.Substring(paar.IndexOf("="c) + 1)
        Next
        Dim datei As String = Application.ExecutablePath & ".config"
        Dim original As String = If(File.Exists(datei), File.ReadAllText(datei), "<configuration></configuration>")
        ' Settings left by a run that was cut off are replaced, not doubled.
        original = Text.RegularExpressions.Regex.Replace(original, "<appSettings>.*?</appSettings>", "", Text.RegularExpressions.RegexOptions.Singleline)
        Dim settings As String = "<appSettings>" & String.Concat(werte.Select(Function(w) "<add key=""" & w.Key & """ value=""" & w.Value & """ />")) & "</appSettings>"
        Ablegen(datei, original.Substring(0, original.IndexOf("<configuration>") + 15) & settings & original.Substring(original.IndexOf("<configuration>") + 15))
        Ablegen(Path.Combine(Application.StartupPath, "Adressbücher.xml"), "<Adressbücher><Adressbuch Pfad=""archive/Adressen"" /></Adressbücher>")
    End Sub

    ''' <summary>The Tapi folder as the server builds it from the root.</summary>
    Friend ReadOnly Property Tapi As String
        Get
            Return Wurzel & "\Clients\Windows\Tapi\"
        End Get
    End Property

    Friend Function Datei(ParamArray teile() As String) As String
        Return Path.Combine({Wurzel}.Concat(teile).ToArray())
    End Function

    ''' <summary>Writes a file beside the executable, keeping what stood there for Dispose.</summary>
    Friend Sub Ablegen(pfad As String, inhalt As String)
        If Not Gesichert.ContainsKey(pfad) Then Gesichert(pfad) = If(File.Exists(pfad), File.ReadAllText(pfad), Nothing)
        File.WriteAllText(pfad, inhalt)
    End Sub

    ''' <summary>An address-book entry of the stand-in: named fields and an optional picture beside it.</summary>
    Friend Sub Eintrag(name As String, felder As String, Optional bild As String = Nothing)
        Dim ordner As String = Datei("archive", "Adressen")
        Directory.CreateDirectory(ordner)
        Dim doc As New XmlDocument
        doc.AppendChild(doc.CreateElement("Entry"))
        For Each paar As String In felder.Split(";"c)
            Dim feld As XmlElement = doc.CreateElement("Field")
            feld.SetAttribute("Name", paar.Split("="c)(0))
            feld.InnerText = paar.Split("="c)(1)
            doc.DocumentElement.AppendChild(feld)
        Next
        If bild IsNot Nothing Then
            File.WriteAllBytes(Path.Combine(ordner, bild), {0})
            doc.DocumentElement.AppendChild(doc.CreateElement("Attachment")).InnerText = bild
        End If
        doc.Save(Path.Combine(ordner, name & ".001"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fenster.ForEach(Sub(f) f.Dispose())
        For Each alt As KeyValuePair(Of String, String) In Gesichert
            If alt.Value Is Nothing Then File.Delete(alt.Key) Else File.WriteAllText(alt.Key, alt.Value)
        Next
        Directory.Delete(Wurzel, True)
    End Sub
End Class

Friend Module Zugriff
    Private Const Alle As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>Calls a form's event handler or other private method, as the program's events do.</summary>
    Function Rufe(ziel As Object, methode As String, ParamArray argumente() As Object) As Object
        Dim ziel_methode As MethodInfo = ziel.GetType().GetMethod(methode, Alle)
        If argumente.Length = 0 AndAlso ziel_methode.GetParameters().Length = 2 Then argumente = {ziel, EventArgs.Empty}
        Return ziel_methode.Invoke(ziel, argumente)
    End Function

    Function Feld(ziel As Object, name As String) As Object
        Return ziel.GetType().GetField(name, Alle).GetValue(ziel)
    End Function

    Sub Setze(ziel As Object, name As String, wert As Object)
        ziel.GetType().GetField(name, Alle).SetValue(ziel, wert)
    End Sub

    ''' <summary>
    ''' Runs an action that opens modal windows (message boxes or dialogs), hands each to the handler
    ''' once it is up, and returns the first message box's text, if any.
    ''' </summary>
    Function MitDialog(auslöser As Action, handler As Action(Of Form)) As String
        Dim offen As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim text As String = Nothing
        Dim uhr As New Timer With {.Interval = 200}
        AddHandler uhr.Tick, Sub()
                                 Dim neu As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not f.IsDisposed AndAlso f.Visible AndAlso Not offen.Contains(f))
                                 If neu Is Nothing Then Return
                                 offen.Add(neu)
                                 Dim feldText As FieldInfo = neu.GetType().GetField("msgbox_text", Alle)
                                 If feldText IsNot Nothing AndAlso text Is Nothing Then text = CStr(feldText.GetValue(neu))
                                 handler(neu)
                             End Sub
        uhr.Start()
        auslöser()
        uhr.Stop()
        Return text
    End Function

    ''' <summary>Runs an action that shows a message box, closes the box and returns its text.</summary>
    Function Meldung(auslöser As Action) As String
        Return MitDialog(auslöser, Sub(f) f.Close())
    End Function
End Module
