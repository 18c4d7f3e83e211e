' Derives a numeric machine value from the account logged on through the installed messaging COM
' API and uses it to decode license keys. VIDberechnen logs on, computes that value and logs off
' again. checkLizenz and CheckDemo both pad the value to ten digits, interleave its digits and
' triple it, subtract it from a scaled key and map each remaining digit through a fixed
' substitution table. checkLizenz handles a single-number key and falls back to CheckDemo whenever
' its arithmetic throws, which is how a dash-separated key reaches CheckDemo. Failures come back
' as "0", not as exceptions.
Imports Microsoft.Win32




Module Lizenz


    ''' <summary>
    ''' The Double result becomes a String through implicit conversion, so the failure path's Return
    ''' 0 also arrives as "0".
    ''' </summary>
    Function VIDberechnen() As String
        'gibt eine funktionierende Lizenzkombi zurück
        Try

            Dim acc As DvApi32.Account
            Dim ds As DvApi32.DavidAPI

            ' The object is created late-bound from its ProgID. If it is not registered,
            ' CreateObject throws and control jumps to the Catch with its message box.
            ds = CreateObject("DVOBJAPILib.DvISEAPI")
            ds.LoginOptions = DvApi32.DvLoginOptions.DvLoginOptionCheckWarnings
            acc = ds.Logon()

            Dim vId, tmp As Double
            Dim fields() As String
            ReDim fields(2)

            If ds.MajorVersion >= 7 Then
                fields(0) = acc.SiteInformation.SiteID

                ' SiteID needs at least one "-", otherwise fields(1) throws and the Catch takes
                ' over.
                fields = fields(0).Split("-")

                ' The two parts are joined as text before the Double conversion, so "12-34" gives
                ' 1234, not 46.
                tmp = fields(0) & fields(1)


                ' For example, 1234 becomes 2468, then -33240756, then 33240756 after the sign
                ' flip.
                tmp *= 2
                tmp -= 33243224
                If tmp < 0 Then
                    tmp = tmp * -1
                End If

                If tmp > 9999999999 Then
                    tmp -= 10000000000
                End If

                vId = tmp
            Else
                Dim ss As Integer
                ss = acc.Description.GetHashCode
                ' Visual Basic checks Integer overflow by default, so a hash near Int32.MaxValue
                ' throws here and ends in the Catch.
                ss += 4543
                ss -= 222000403
                If ss < 0 Then
                    ss = ss * -1
                End If
                ' This lifts small results to ten digits, so 5 becomes 1000000005.
                If ss < 1000000000 Then
                    ss += 1000000000
                End If
                vId = ss
            End If

            'im Anschluss wieder ausloggen
            acc.Logoff()

            Return vId

        Catch eee As Exception

            MsgBox("Diese Funktion wird von Ihren Computer nicht unterstützt wenn kein Infocenter installiert ist.", MsgBoxStyle.Critical, "Fehlermeldung")
            Return 0
        End Try
    End Function

    Function checkLizenz(ByVal text As String) As String
        Dim duration As String
        Dim spalte As String
        Try

            'die const. aus config rechnen und schaaun ob dann passt
            Dim vID As String

            'vorhandene Lizenz umrechnen
            vID = VIDberechnen()
            ' Padding guarantees indices 0 to 9 exist. The interleave turns "1234567890" into
            ' "1357924680", and only the first ten characters are used.
            vID = vID.PadLeft(10, "0")
            vID = vID.Chars(0) & vID.Chars(2) & vID.Chars(4) & vID.Chars(6) & vID.Chars(8) & vID.Chars(1) & vID.Chars(3) & vID.Chars(5) & vID.Chars(7) & vID.Chars(9)
            vID *= 3

            'lizenzstring teilen
            duration = (CDbl(text) / 3)
            duration = (CDbl(duration) - CDbl(vID)) / 3731

            spalte = ""
            ' Characters without a Case, such as ".", "-" or "E", are dropped, so the digits of a
            ' fractional result run together.
            For Each x As Char In duration
                Select Case x
                    Case "0" : spalte &= "0"
                    Case "1" : spalte &= "5"
                    Case "2" : spalte &= "9"
                    Case "3" : spalte &= "2"
                    Case "4" : spalte &= "8"
                    Case "5" : spalte &= "4"
                    Case "6" : spalte &= "6"
                    Case "7" : spalte &= "1"
                    Case "8" : spalte &= "3"
                    Case "9" : spalte &= "7"
                End Select

            Next

            ' An empty spalte also throws in CDbl and falls through to CheckDemo. A decoded value
            ' above 150 gives "0".
            If CDbl(spalte) > 150 Then
                Return 0
            End If
            Return spalte


        Catch f As Exception
            Return CheckDemo(text)
        End Try
    End Function

    Private Function CheckDemo(ByVal Key As String) As String
        'enthält das Lizenz schlüssel demo info

        Dim Lizenz, spalte2 As String, vId As String
        Dim temp() As String
        Dim ablauf As Date
        Dim spalte As String = ""
        Try
            'dek demo schlüssel umrechnen
            temp = Key.Split("-")
            vId = VIDberechnen()
            vId = vId.PadLeft(10, "0")
            vId = vId.Chars(0) & vId.Chars(2) & vId.Chars(4) & vId.Chars(6) & vId.Chars(8) & vId.Chars(1) & vId.Chars(3) & vId.Chars(5) & vId.Chars(7) & vId.Chars(9)
            vId *= 3

            ' This uses the same scheme as checkLizenz, but with divisor 1683 and a different
            ' substitution table.
            spalte2 = temp(0) / 3
            spalte2 = (CDbl(spalte2) - vId) / 1683

            For Each x As Char In spalte2
                Select Case x
                    Case "0"
                        spalte &= "0"
                    Case "1"
                        spalte &= "2"
                    Case "2"
                        spalte &= "8"
                    Case "3"
                        spalte &= "5"
                    Case "4"
                        spalte &= "9"
                    Case "5"
                        spalte &= "3"
                    Case "6"
                        spalte &= "1"
                    Case "7"
                        spalte &= "4"
                    Case "8"
                        spalte &= "7"
                    Case "9"
                        spalte &= "6"
                End Select
            Next
        Catch err As Exception
            Return 0
        End Try

        Try
            ' A key with fewer than three parts throws here and returns "0".
            spalte2 = CDbl(temp(2)) / 3

            Lizenz = (CDbl(spalte2) - vId) / 2139

            ' Only one zero is added, so a seven-digit value becomes eight digits and anything
            ' shorter fails below.
            If Lizenz.Length < 8 Then Lizenz = "0" & Lizenz

            Try
                ' Eight digits become a dotted text whose conversion to Date follows the current
                ' culture. Fewer characters throw and give "0".
                ablauf = Lizenz.Chars(0) & Lizenz.Chars(1) & "." & Lizenz.Chars(2) & Lizenz.Chars(3) & "." & Lizenz.Chars(4) & Lizenz.Chars(5) & Lizenz.Chars(6) & Lizenz.Chars(7)
            Catch ex As Exception
                Return 0
            End Try


            Dim Dif As TimeSpan = New TimeSpan(ablauf.Ticks - Now.Ticks)


            ' Only expiries that lie ahead and are at most 29 whole days away pass. One 40 days
            ' ahead returns "0".
            If ablauf < Now Or Dif.Days > 29 Then
                Return 0
            End If

            Return spalte
        Catch err As Exception
            Return 0
        End Try
    End Function

End Module
