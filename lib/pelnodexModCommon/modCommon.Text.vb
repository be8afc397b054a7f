Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text

Namespace pelnodexModCommon

    Partial Public Module modCommon

        ' ---------------------------------------------------------------- resident numbers
        ' A *_jumin column with *_enctype 'Y' holds HEX(AES_ENCRYPT(number, EncKey)) (MariaDB: AES-128-ECB,
        ' key folded to 16 bytes, PKCS7). Rows stored plain pass through both directions unchanged.

        ''' <summary>SQL expression that stores plain encrypted (for an INSERT value list).</summary>
        Public Function Encryptsql(plain As String) As String
            Return "HEX(AES_ENCRYPT('" & SqlStr(plain) & "', '" & SqlStr(EncKey) & "'))"
        End Function

        ''' <summary>SQL select item: column decrypted AS alias (a value that is not encrypted comes back as it is).</summary>
        Public Function Decryptsql(column As String, [alias] As String) As String
            Return "IFNULL(CAST(AES_DECRYPT(UNHEX(" & column & "), '" & SqlStr(EncKey) & "') AS CHAR), " & column & ") AS " & [alias]
        End Function

        ''' <summary>
        ''' The plain resident number of a value read with its *_enctype: with enctype "Y" a value that
        ''' is still encrypted (hex of whole AES blocks) is decrypted; anything else is returned as it is.
        ''' </summary>
        Public Function DecryptValue(value As String, encType As String) As String
            value = Trim(value & "")
            If UCase(Trim(encType & "")) <> "Y" Then Return value
            If value = "" OrElse value.Length Mod 32 <> 0 OrElse Not value.All(AddressOf Uri.IsHexDigit) Then Return value
            Dim data(value.Length \ 2 - 1) As Byte
            For i As Integer = 0 To data.Length - 1
                data(i) = Convert.ToByte(value.Substring(i * 2, 2), 16)
            Next
            Dim key(15) As Byte
            Dim kb As Byte() = Encoding.UTF8.GetBytes(EncKey & "")
            For i As Integer = 0 To kb.Length - 1
                key(i Mod 16) = key(i Mod 16) Xor kb(i)
            Next
            Using aes As Aes = Aes.Create()
                aes.Mode = CipherMode.ECB
                aes.Padding = PaddingMode.PKCS7
                aes.Key = key
                Try
                    Using dec As ICryptoTransform = aes.CreateDecryptor()
                        Return Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 0, data.Length))
                    End Using
                Catch ex As CryptographicException
                    Return value        ' hex text that is not this key's cipher text
                End Try
            End Using
        End Function

        ' ---------------------------------------------------------------- numbers and text

        ''' <summary>Lenient Val: "" or non-numeric gives 0; thousands commas are ignored.</summary>
        Public Function myVal(s As Object) As Double
            If s Is Nothing OrElse IsDBNull(s) Then Return 0
            Return Val(Replace(CStr(s), ",", ""))
        End Function

        ''' <summary>A hand-typed order code in its stored form (trimmed, upper case).</summary>
        Public Function NumFormat(code As String) As String
            Return UCase(Trim(code & ""))
        End Function

        ''' <summary>"20240315" to "2024-03-15"; anything else comes back trimmed.</summary>
        Public Function Dtrim(ymd As Object) As String
            Dim s As String = If(ymd Is Nothing OrElse IsDBNull(ymd), "", Trim(CStr(ymd)))
            If s.Length = 8 AndAlso IsNumeric(s) Then Return s.Substring(0, 4) & "-" & s.Substring(4, 2) & "-" & s.Substring(6, 2)
            Return s
        End Function

        ''' <summary>"0930" to "09:30", "093015" to "09:30:15"; anything else comes back trimmed.</summary>
        Public Function Ttrim(hhmm As String) As String
            Dim s As String = Trim(hhmm & "")
            If Not IsNumeric(s) Then Return s
            If s.Length = 4 Then Return s.Substring(0, 2) & ":" & s.Substring(2, 2)
            If s.Length = 6 Then Return s.Substring(0, 2) & ":" & s.Substring(2, 2) & ":" & s.Substring(4, 2)
            Return s
        End Function

        ''' <summary>Format(Val(s), mask), but a blank s stays blank.</summary>
        Public Function sFormat(s As String, mask As String) As String
            If Trim(s & "") = "" Then Return ""
            Return Format(Val(s), mask)
        End Function

        ''' <summary>Part index (0 = first) of a tab-separated stored text; "" past the end.</summary>
        Public Function GetStr(s As String, index As Integer) As String
            Dim parts As String() = Split(s & "", vbTab)
            If index < 0 OrElse index > UBound(parts) Then Return ""
            Return Trim(parts(index))
        End Function

        ''' <summary>A bed code ward(3)+room(4)+bed shown as "ward-room-bed" (empty parts left out).</summary>
        Public Function Bstrim(bsCode As String, n As Integer) As String
            Dim s As String = Trim(bsCode & "")
            Dim parts As String() = {Trim(Left(s, 3)), Trim(Mid(s, 4, 4)), Trim(Mid(s, 8))}
            Return Join(parts.Where(Function(p) p <> "").ToArray(), "-")
        End Function

        ''' <summary>Rounds half away from zero to digits places (decimal arithmetic, so 1.005 gives 1.01).</summary>
        Public Function RoundD(v As Double, digits As Integer, Optional flag As Boolean = False, Optional mode As String = "") As Double
            If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Return v
            Return CDbl(Math.Round(CDec(v), digits, MidpointRounding.AwayFromZero))
        End Function

        ''' <summary>Old name of RoundD.</summary>
        Public Function Round(v As Double, digits As Integer, flag As Boolean, mode As String) As Double
            Return RoundD(v, digits, flag, mode)
        End Function

        ' ---------------------------------------------------------------- dates and ages (yyyymmdd text)

        ''' <summary>Days in the month as two digits ("28" to "31").</summary>
        Public Function NalsuGaesan2(yy As Integer, mm As Integer) As String
            Return Format(DateTime.DaysInMonth(yy, mm), "00")
        End Function

        ''' <summary>Parses "yyyymmdd"; fallback when it is not a date.</summary>
        Public Function getDate(ymd As String, fallback As Date) As Date
            Dim d As Date
            If Date.TryParseExact(Trim(ymd & ""), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return fallback
        End Function

        ''' <summary>Birth date (yyyymmdd) of a resident number; the 7th digit gives the century.</summary>
        Friend Function JuminBirthday(jumin As String) As String
            Dim s As String = Replace(Trim(jumin & ""), "-", "") & ""
            If s.Length < 7 OrElse Not IsNumeric(s.Substring(0, 7)) Then Return ""
            Dim century As String
            Select Case s.Substring(6, 1)
                Case "1", "2", "5", "6" : century = "19"
                Case "3", "4", "7", "8" : century = "20"
                Case Else : century = "18"
            End Select
            Return century & s.Substring(0, 6)
        End Function

        ''' <summary>Age on ymd from a resident number: "yyy mm" (years in the first 3 characters, e.g. "045 03").</summary>
        Public Function NaiGaesan(ymd As String, jumin As String) As String
            Return AgeCalculate(ymd, JuminBirthday(jumin))
        End Function

        ''' <summary>NaiGaesan, and sex ("M" odd, "F" even 7th digit) into sex.</summary>
        Public Function NaiGaesan2(toYmd As String, jumin As String, ByRef sex As String) As String
            Dim s As String = Replace(Trim(jumin & ""), "-", "") & ""
            If s.Length >= 7 AndAlso IsNumeric(s.Substring(6, 1)) Then
                sex = If(CInt(s.Substring(6, 1)) Mod 2 = 1, "M", "F")
            Else
                sex = ""
            End If
            Return NaiGaesan(toYmd, jumin)
        End Function

        ''' <summary>Age on ymd from a birth date (yyyymmdd), full years and months: "yyy mm"; "000 00" when unknown.</summary>
        Public Function AgeCalculate(ymd As String, birthDay As String) As String
            Dim birth As Date = getDate(birthDay, Date.MinValue)
            Dim today As Date = getDate(ymd, Date.MinValue)
            Dim months As Integer = 0
            If birth <> Date.MinValue AndAlso today <> Date.MinValue AndAlso today > birth Then
                months = (today.Year - birth.Year) * 12 + today.Month - birth.Month
                If today.Day < birth.Day Then months -= 1
            End If
            Return Format(months \ 12, "000") & " " & Format(months Mod 12, "00")
        End Function

    End Module

End Namespace
