''' <summary>
''' Builds a six-character serial number from today's date and checks a 19-character key code
''' against that serial and against the fixed product number. getSerialNumber fills SerialNum from
''' the day, month and year tables. checkLicense splits the key into product, serial and check
''' characters, translates them through the chars and translat tables, and compares the results with
''' ProductNum and SerialNum. SerialNum must therefore be set, either by getSerialNumber or through
''' LicSerialNum, before checkLicense runs. ToHex and ToAsc convert text to and from the hex form
''' that the license file stores.
''' </summary>
Public Class LicenseFile
    ''' <summary>
    ''' Index 0 of days and months is an empty placeholder, because Day runs from 1 to 31 and Month
    ''' from 1 to 12; each real entry is two characters long.
    ''' </summary>
    Private days() As String = {"", "L9", "BM", "BU", "PI", "E7", "7U", "V4", "D6", "NK", "U7", "OC", "VH", "9J", "LF", "PY", "JS", "GF", "KF", "YN", "D9", "UF", "WA", "CJ", "T5", "GA", "E8", "O5", "W8", "DS", "DR", "H3"}
    Private months() As String = {"", "U8", "W2", "LK", "N1", "EP", "89", "7K", "LT", "7Y", "MR", "CG", "5R"}
    ''' <summary>
    ''' years holds 100 entries, indexed 0 to 99 by the last two digits of the year.
    ''' </summary>
    Private years() As String = {"UG", "QM", "6E", "KJ", "62", "VW", "XP", "KG", "V6", "T8", "QA", "BL", "QW", "QO", "WB", "LN", "95", "P5", "6S", "IP", "G2", "Y2", "6Y", "R9", "OP", "4M", "NF", "XK", "54", "V9", "MU", "LU", "G7", "FM", "YF", "93", "N3", "QT", "B9", "FQ", "5H", "06", "7X", "0S", "75", "01", "VT", "2L", "G3", "KX", "BY", "A9", "G0", "YK", "N9", "8V", "O4", "35", "UE", "NH", "7T", "KS", "F7", "3E", "05", "77", "NS", "E5", "6P", "P6", "Y4", "5W", "W3", "CR", "8W", "P1", "F3", "PH", "DH", "T0", "TJ", "JI", "10", "86", "PX", "Y8", "FH", "IR", "OM", "UB", "UD", "49", "E3", "RK", "QV", "XO", "VG", "BE", "UL", "VX"}
    ''' <summary>
    ''' translat and chars are parallel tables of 36 entries each: a key character found at position
    ''' x in chars is replaced by translat at the same x.
    ''' </summary>
    Private translat() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
    Private chars() As String = {"U", "B", "S", "J", "R", "Y", "A", "O", "G", "D", "8", "6", "M", "W", "9", "K", "C", "7", "1", "F", "Q", "V", "3", "E", "5", "2", "I", "T", "N", "H", "4", "L", "X", "0", "Z", "P"}

    ''' <summary>
    ''' checkLicense compares this value with the first five key characters, and LicenseMng checks
    ''' the written file against the same text as a literal.
    ''' </summary>
    Private ProductNum As String = "157G3"
    Private SerialNum As String
    Private KeyCode As String
    Private Licensed As Boolean = False

    Public ReadOnly Property LicProductNum() As String
        Get
            Return ProductNum
        End Get
    End Property

    Public Property LicSerialNum() As String
        Get
            Return SerialNum
        End Get
        Set(ByVal Value As String)
            SerialNum = Value
        End Set
    End Property

    Public Property LicKeyCode() As String
        Get
            Return KeyCode
        End Get
        Set(ByVal Value As String)
            KeyCode = Value
        End Set
    End Property

    Public Property LicLicensed() As Boolean
        Get
            Return Licensed
        End Get
        Set(ByVal Value As Boolean)
            Licensed = Value
        End Set
    End Property

    ''' <summary>
    ''' The result is a day code, a month code and a year code of two characters each, so SerialNum
    ''' always ends up six characters long.
    ''' </summary>
    Public Sub getSerialNumber()
        Dim AppPath As String = Application.StartupPath
        Dim day As String
        Dim month As String
        Dim SN As String

        Dim cal As DateTime = Date.Now
        day = days(cal.Day)
        month = months(cal.Month)

        Dim cYear As String = cal.Year.ToString
        ' This local chars array hides the class table of the same name inside this method only.
        Dim chars() As Char = cYear.ToCharArray
        Dim num As Integer
        ' When the third digit of the year is 0, only the fourth digit is used. A year ending in
        ' 07 gives num 7, and one ending in 15 gives 15. The string converts to Integer
        ' implicitly.
        If chars(2) = "0" Then
            num = chars(3).ToString
        Else
            num = chars(2).ToString & chars(3).ToString
        End If
        cYear = years(num)
        SN = day & month & cYear

        SerialNum = SN
    End Sub

    ''' <summary>
    ''' The outcome is recorded in Licensed and KeyCode rather than returned. Any failed step sets
    ''' Licensed to False, clears the stored key and exits.
    ''' </summary>
    Public Sub checkLicense(ByVal KeyCode As String)
        ' A key that is not exactly 19 characters long, or that contains no hyphen, is rejected
        ' before any parsing.
        If KeyCode.Length <> 19 Then
            Licensed = False
            Me.KeyCode = ""
            Exit Sub
        ElseIf KeyCode.Length = 19 Then
            If KeyCode.Contains("-") = False Then
                Licensed = False
                Me.KeyCode = ""
                Exit Sub
            End If
        End If

        Dim kChars() As Char = KeyCode.ToCharArray
        ' TKChars has 16 slots, because its upper bound is 19 - 4 = 15. With fewer than three
        ' hyphens, a reaches 16 while characters remain, and the key is rejected.
        Dim TKChars(kChars.Length - 4) As Char
        Dim PCChars(4) As Char
        Dim SNChars(5) As Char
        Dim ONChars(4) As Char

        Dim a As Integer = 0
        For i As Integer = 0 To kChars.Length - 1
            If a = TKChars.Length Then Licensed = False : Me.KeyCode = "" : Exit Sub
            If kChars(i) <> "-" Then TKChars(a) = kChars(i) : a = a + 1
        Next
        kChars = TKChars

        ' Characters 0 to 4 of the key with its hyphens removed form the product number.
        For i As Integer = 0 To kChars.Length - 1
            If i >= 0 And i <= 4 Then PCChars(i) = kChars(i)
        Next

        a = 0
        Dim b As Integer = 0
        ' After the product number the characters alternate. The odd positions 5 to 15 give six
        ' serial characters, and the even positions 6 to 14 give five check characters.
        For i As Integer = 0 To kChars.Length - 1
            If i = 5 Or i = 7 Or i = 9 Or i = 11 Or i = 13 Or i = 15 Then SNChars(a) = kChars(i) : a = a + 1
            If i = 6 Or i = 8 Or i = 10 Or i = 12 Or i = 14 Then ONChars(b) = kChars(i) : b = b + 1
        Next

        Dim CorrectPC As Boolean = False
        Dim CorrectSN As Boolean = False

        If ProductNum = New String(PCChars, 0, PCChars.Length) Then
            CorrectPC = True
        Else
            Licensed = False
            Me.KeyCode = ""
            Exit Sub
        End If

        ' The six serial characters, once translated, must equal SerialNum exactly.
        Dim tempSN As String = getSerialNum(SNChars)
        If SerialNum = tempSN Then
            CorrectSN = True
        Else
            Licensed = False
            Me.KeyCode = ""
            Exit Sub
        End If

        ' SerialNum is passed where a Char array is expected and converts implicitly; only its
        ' first three characters are compared with the check characters.
        If checkOtherNumbers(SerialNum, ONChars) Then
            CorrectSN = True
        Else
            Licensed = False
            Me.KeyCode = ""
            Exit Sub
        End If

        ' Every failing step above exits early, so reaching this point means both flags are True
        ' and the key is kept.
        If CorrectPC = True And CorrectSN = True Then
            Licensed = True
            Me.KeyCode = KeyCode
        Else
            Licensed = False
            Me.KeyCode = ""
        End If

    End Sub

    ''' <summary>
    ''' Each serial character is mapped through chars to translat by index. A character missing from
    ''' chars leaves its slot as the null character, which cannot match the serial built from the
    ''' date tables.
    ''' </summary>
    Private Function getSerialNum(ByVal SNChars() As Char) As String
        Dim getSN(5) As Char
        For i As Integer = 0 To SNChars.Length - 1
            For x As Integer = 0 To chars.Length - 1
                If SNChars(i) = chars(x) Then
                    getSN(i) = translat(x)
                    Exit For
                End If
            Next
        Next
        Return New String(getSN, 0, getSN.Length)
    End Function

    Private Function checkOtherNumbers(ByVal SNChars() As Char, ByVal ONChars() As Char) As Boolean
        ' Only the first three serial characters take part in this comparison.
        Dim newSN As String = New String(SNChars, 0, 3)
        Dim tempSN As String = getOtherNumbers(ONChars)
        If newSN = tempSN Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only the first three of the five check characters are read. Each one passes through the
    ''' chars-to-translat mapping twice before it is compared with the serial text.
    ''' </summary>
    Private Function getOtherNumbers(ByVal ONChars() As Char) As String
        Dim getON(2) As Char
        ' translate first 3 chars
        For i As Integer = 0 To getON.Length - 1
            For x As Integer = 0 To chars.Length - 1
                If ONChars(i) = chars(x) Then
                    getON(i) = translat(x)
                    Exit For
                End If
            Next
        Next
        ' finish translating
        For i As Integer = 0 To getON.Length - 1
            For x As Integer = 0 To chars.Length - 1
                If getON(i) = chars(x) Then
                    getON(i) = translat(x)
                    Exit For
                End If
            Next
        Next

        Return New String(getON, 0, getON.Length)
    End Function

    ''' <summary>
    ''' Each character becomes its character code written in hex with no padding; for example, 'P'
    ''' (code 80) gives '50'.
    ''' </summary>
    Public Function ToHex(ByVal Data As String) As String
        Dim newData, newStr As String
        While Data.Length > 0
            newStr = Data.Substring(0, 1).ToString
            newStr = Asc(newStr)
            newStr = Hex(newStr)
            Data = Data.Substring(1, Data.Length - 1)
            newData = newData & newStr
        End While
        Return newData
    End Function

    ''' <summary>
    ''' The input is read two hex digits at a time, and each pair becomes a number and then that
    ''' character; for example, '50' gives 80 and then 'P'. An odd-length input makes the final
    ''' Substring throw.
    ''' </summary>
    Public Function ToAsc(ByVal Data As String) As String
        Dim newData As String
        Dim newChar As String

        While Data.Length > 0
            newChar = Data.Substring(0, 2).ToString
            newChar = Convert.ToUInt32(newChar, 16)
            newChar = Convert.ToChar(CUInt(newChar)).ToString
            newData = newData & newChar
            Data = Data.Substring(2, Data.Length - 2)
        End While

        Return newData
    End Function

End Class
