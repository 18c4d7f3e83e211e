''' <summary>
''' Derives a numeric machine value from the DvApi32 COM API and uses it to decode license keys into
''' a digit string. VIDberechnen logs on and builds the number from the site ID (API major version 7
''' or later) or from the account description's hash code. checkLizenz and CheckDemo both pad that
''' value to ten digits, interleave and triple it, subtract it from the key divided by three, and
''' remap the digits of the quotient through a substitution table. checkLizenz falls back to
''' CheckDemo when its own decoding throws. CheckDemo also decodes a date from the key's third
''' dash-separated part and rejects keys outside a 29-day window.
''' </summary>
Module Lizenz
    ''' <summary>
    ''' Returns the machine value as text. If anything in the logon or calculation throws, it shows
    ''' a message box and returns "0"; the Double result is converted to String on return.
    ''' </summary>
    Public Function VIDberechnen() As String
        Dim kc2() As String
        ReDim kc2(2)
        Dim Vernummer, VernummerOrg As Double
        Dim verteilt As Integer

        Dim objSDK As DvApi32.DavidAPI
        Dim vAdmin As DvApi32.Account
        Try
            objSDK = CreateObject("DVOBJAPILib.DvISEAPI")
            objSDK.LoginOptions = DvApi32.DvLoginOptions.DvLOWithoutSync
            vAdmin = objSDK.Logon

            ' From version 7 on, the first two dash-separated parts of the site ID are joined as
            ' text and read as a number. For example, "12" and "34" give 1234, doubled to 2468,
            ' minus 33243224 gives -33240756, made positive as 33240756. A site ID without a dash
            ' has no second part, so the code ends in the Catch.
            If Not objSDK.MajorVersion < 7 Then
                kc2(0) = vAdmin.SiteInformation.SiteID
                kc2 = kc2(0).Split("-")
                Vernummer = CDbl(kc2(0) + kc2(1))
                Vernummer = Vernummer * 2
                Vernummer = Vernummer - 33243224
                If Vernummer < 0 Then Vernummer = Vernummer * -1
                ' Values above ten digits are reduced by 10^10 once.
                If Vernummer > 9999999999 Then Vernummer = Vernummer - 10000000000
                VernummerOrg = Vernummer
            Else
                ' Older versions use the string hash code of the account description, shifted by
                ' two constants, made positive, and lifted by 1000000000 when below that, so the
                ' result has ten digits.
                verteilt = vAdmin.Description.GetHashCode
                verteilt = verteilt + 4543
                verteilt = verteilt - 222000403
                If verteilt < 0 Then verteilt = verteilt * -1

                If verteilt < 1000000000 Then verteilt = verteilt + 1000000000
                VernummerOrg = verteilt
            End If

            vAdmin.Logoff()
            Return VernummerOrg
        Catch ex As Exception
            MsgBox("Diese Funktion wird von Ihren Computer nicht unterstützt wenn kein Infocenter installiert ist.", vbCritical, "Fehlermeldung")
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Each character becomes one byte. The array is declared with upper bound num, so it holds num
    ''' + 1 bytes and the last one stays 0. Characters above code 255 make Convert.ToByte throw an
    ''' OverflowException.
    ''' </summary>
    Public Function getBytes(ByVal text As String) As Byte()

        Dim chars() As Char = text.ToCharArray()
        Dim num As Integer = chars.Length
        Dim bytes(num) As Byte
        Dim i As Integer

        For i = 0 To num - 1
            bytes(i) = Convert.ToByte(chars(i))

        Next i
        Return bytes
    End Function

    ''' <summary>
    ''' Computes SHA-1 over the getBytes output and writes the decimal value of each of the 20 hash
    ''' bytes with no separators, so the text is 20 to 60 characters long.
    ''' </summary>
    Public Function getHash(ByVal text As String)
        Dim hashValue As New Security.Cryptography.SHA1CryptoServiceProvider()
        Dim bytes() As Byte = getBytes(text)
        Dim hash() As Byte = hashValue.ComputeHash(bytes)
        Dim result As String
        Dim b As Byte
        For Each b In hash
            result &= b.ToString()

        Next b
        Return result

    End Function
    ''' <summary>
    ''' Returns the decoded digit string, or "0" when the decoded value exceeds 150. When any step
    ''' throws, for example on a non-numeric key, it returns CheckDemo's result instead.
    ''' </summary>
    Public Function checkLizenz(ByVal text As String) As String
        Dim ret As String
        Dim value As String
        Dim value1 As String
        Dim value2 As String

        Try
            value2 = VIDberechnen()
            value2 = value2.PadLeft(10, "0")
            ' Puts the digits at even positions first, then those at odd positions, so
            ' "0033240756" becomes "0320503476". Multiplying by 3 converts it to a number and back
            ' to text, giving "961510428".
            value2 = value2(0) & value2(2) & value2(4) & value2(6) & value2(8) & value2(1) & value2(3) & value2(5) & value2(7) & value2(9)
            value2 = value2 * 3

            ' The key is divided by three, the machine value is subtracted, and the difference is
            ' divided by 3731, all in Double; the text of the quotient is then scanned character
            ' by character.
            value1 = text / 3
            value1 = (value1 - value2) / 3731

            ' Each digit is replaced through a fixed one-to-one table, and any other character,
            ' such as a decimal point or minus sign, is dropped.
            For Each zeichen As Char In value1
                Select Case zeichen
                    Case "3"
                        ret = ret & "2"
                    Case "7"
                        ret = ret & "1"
                    Case "0"
                        ret = ret & "0"
                    Case "8"
                        ret = ret & "3"
                    Case "5"
                        ret = ret & "4"
                    Case "1"
                        ret = ret & "5"
                    Case "6"
                        ret = ret & "6"
                    Case "9"
                        ret = ret & "7"
                    Case "4"
                        ret = ret & "8"
                    Case "2"
                        ret = ret & "9"
                End Select
            Next

            ' ret is compared as a number here, so any decoded value above 150 yields "0".
            If ret > 150 Then Return 0
            value = ret
        Catch ex As Exception
            value = CheckDemo(text)
        End Try

        Return value
    End Function

    ''' <summary>
    ''' Decodes a demo key with the same machine value but divisor 1683 and a different digit table
    ''' for the first dash-separated part. It then checks an expiry date taken from the third part,
    ''' and any failure returns "0".
    ''' </summary>
    Private Function CheckDemo(ByVal Key As String) As String
        Dim KeyArray() As String
        Dim value1 As String
        Dim value2 As String
        Dim ret As String

        Try


            KeyArray = Key.Split("-")

            value2 = VIDberechnen()
            value2 = value2.PadLeft(10, "0")
            value2 = value2(0) & value2(2) & value2(4) & value2(6) & value2(8) & value2(1) & value2(3) & value2(5) & value2(7) & value2(9)
            value2 = value2 * 3

            value1 = KeyArray(0) / 3
            value1 = (value1 - value2) / 1683

            For Each zeichen As Char In value1
                Select Case zeichen
                    Case "2"
                        ret = ret & "8"
                    Case "1"
                        ret = ret & "2"
                    Case "0"
                        ret = ret & "0"
                    Case "3"
                        ret = ret & "5"
                    Case "4"
                        ret = ret & "9"
                    Case "5"
                        ret = ret & "3"
                    Case "6"
                        ret = ret & "1"
                    Case "7"
                        ret = ret & "4"
                    Case "8"
                        ret = ret & "7"
                    Case "9"
                        ret = ret & "6"
                End Select
            Next
        Catch ex As Exception
            Return 0
        End Try

        Try
            ' The key must have a third dash-separated part; otherwise the index error lands in
            ' the outer Catch.
            value1 = KeyArray(2) / 3
            Dim myDateString As String
            myDateString = CStr(((value1 - value2) / 2139))
            ' Only one leading zero is added, which restores the eight-digit DDMMYYYY form when a
            ' single-digit day lost its zero in the numeric conversion.
            If myDateString.Length < 8 Then
                myDateString = "0" & myDateString
            End If

            Dim myDate As System.DateTime
            Try

                ' The digits are rebuilt as DD.MM.YYYY and parsed with CDate, which follows the
                ' current culture; a failed parse returns "0".
                myDate = CDate(myDateString(0) & myDateString(1) & "." & myDateString(2) & myDateString(3) & "." & myDateString(4) & myDateString(5) & myDateString(6) & myDateString(7))
            Catch ex As Exception
                Return 0

            End Try
            Dim myTimeSpan As TimeSpan
            myTimeSpan = New TimeSpan(myDate.Ticks - Now.Ticks)
            ' Only dates from now up to 29 whole days ahead pass.
            If myDate < Now Or myTimeSpan.Days > 29 Then 'oder 59 (falls zwei Monate)
                Return 0

            End If
            Return ret
        Catch ex As Exception
            Return 0

        End Try

    End Function
End Module
