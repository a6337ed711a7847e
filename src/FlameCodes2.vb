''' <summary>
''' Routes textual flame codes to one of four colour-specific helpers (red, blue, yellow, green) by
''' looking for colour markers in the code, and also maps numeric channels to flame numbers. Colour
''' is detected by substring tests for a three-letter form or a two-letter form, so the same marker
''' set drives channel lookup, yellow-code conversion and group expansion. The dispatching methods
''' differ in precedence: getChannelsFromCode and getChannelsCodesFromGroupCode let the last
''' matching colour win, while convertColorToYellowCode takes the first match with yellow checked
''' first. getFlameCode strips a fixed five-character prefix, reads the digits before the first
''' lowercase "a" and passes them to getFlameCodeFromChannel, which groups channels in blocks of
''' four.
''' </summary>
Public Class FlameCodes2

    ''' <summary>
    ''' One helper per colour, created with this object and reused by every dispatching method; the
    ''' four fields are independent and hold no shared state here.
    ''' </summary>
    Private RedFC As New RedFlameCodes
    Private YellowFC As New YellowFlameCodes
    Private GreenFC As New GreenFlameCodes
    Private BlueFC As New BlueFlameCodes

    Public Function getChannelsFromCode(ByVal code As String) As String

        ' Stays empty when the code carries no recognised colour marker.
        Dim channels As String = ""

        ' These checks are separate Ifs, not ElseIf, so each matching colour overwrites the
        ' previous result; with several markers present, the last match in the order red, blue,
        ' yellow, green decides, so green has the final say.
        If code.Contains("RED") Or code.Contains("RD") Then
            channels = RedFC.getChannels(code)
        End If
        If code.Contains("BLU") Or code.Contains("BL") Then
            channels = BlueFC.getChannels(code)
        End If
        If code.Contains("YEL") Or code.Contains("YE") Then
            channels = YellowFC.getChannels(code)
        End If
        If code.Contains("GRN") Or code.Contains("GR") Then
            channels = GreenFC.getChannels(code)
        End If

        Return channels

    End Function

    Public Function convertColorToYellowCode(ByVal code As String) As String

        Dim yellowcode As String = ""

        ' Yellow is tested first and the code is passed through unchanged, so a code carrying
        ' yellow plus another colour is never converted.
        If code.Contains("YEL") Or code.Contains("YE") Then
            yellowcode = code

        ElseIf code.Contains("RED") Or code.Contains("RD") Then
            yellowcode = RedFC.getYellowCode(code)

        ElseIf code.Contains("BLU") Or code.Contains("BL") Then
            yellowcode = BlueFC.getYellowCode(code)

        ElseIf code.Contains("GRN") Or code.Contains("GR") Then
            yellowcode = GreenFC.getYellowCode(code)

        End If

        Return yellowcode

    End Function

    Public Function getChannelsCodesFromGroupCode(ByVal code As String) As String()

        ' Stays Nothing when no colour marker matches, so callers must handle a null array.
        Dim flames() As String = Nothing

        ' Same last-match-wins order as getChannelsFromCode, so green overrides the others when
        ' several colours appear.
        If code.Contains("RED") Or code.Contains("RD") Then
            flames = RedFC.getChannelsCodesFromGroupCode(code)
        End If
        If code.Contains("BLU") Or code.Contains("BL") Then
            flames = BlueFC.getChannelsCodesFromGroupCode(code)
        End If
        If code.Contains("YEL") Or code.Contains("YE") Then
            flames = YellowFC.getChannelsCodesFromGroupCode(code)
        End If
        If code.Contains("GRN") Or code.Contains("GR") Then
            flames = GreenFC.getChannelsCodesFromGroupCode(code)
        End If

        Return flames

    End Function

    Public Function isGroupCode(ByVal code As String) As Boolean

        Dim bolexist As Boolean = False
        ' Only the two-letter forms are tested; "BLU", "YEL" and "GRN" contain "BL", "YE" and
        ' "GR", but "RED" does not contain "RD", so a code marked only with "RED" yields False.
        If code.Contains("RD") Or code.Contains("BL") Or code.Contains("YE") Or code.Contains("GR") Then
            bolexist = True
        End If
        Return bolexist

    End Function

    Public Function getFlameCode(ByVal code As String) As Integer

        Dim flameCode As Integer, channel As String
        channel = ""
        ' Drops the first five characters; a code shorter than five characters gives a negative
        ' length and the String constructor throws.
        code = New String(code.ToCharArray, 5, code.Length - 5)

        Dim myarray() As Char = code.ToCharArray

        ' Collects characters up to, not including, the first lowercase "a"; if there is no "a",
        ' the whole remainder is taken. Example: "ABCDE12a3" becomes "12a3", giving channel "12".
        For i As Integer = 0 To myarray.Length - 1
            If myarray(i) = "a" Then
                Exit For
            Else
                channel = channel & myarray(i)
            End If
        Next

        ' CInt throws if the collected text is empty (the sixth character is "a") or not numeric.
        ' Continuing the example, channel 12 maps to flame 3.
        flameCode = getFlameCodeFromChannel(CInt(channel))

        Return flameCode


    End Function

    ''' <summary>
    ''' Maps channels 1 to 208 onto flames 1 to 52 in consecutive blocks of four, equivalent to
    ''' (code - 1) \ 4 + 1. Example: 12 gives (11 \ 4) + 1 = 3; 205 to 208 give 52.
    ''' </summary>
    Public Function getFlameCodeFromChannel(ByVal code As Integer) As Integer
        If code = 1 Or code = 2 Or code = 3 Or code = 4 Then

            Return 1

        ElseIf code = 5 Or code = 6 Or code = 7 Or code = 8 Then

            Return 2

        ElseIf code = 9 Or code = 10 Or code = 11 Or code = 12 Then

            Return 3

        ElseIf code = 13 Or code = 14 Or code = 15 Or code = 16 Then

            Return 4

        ElseIf code = 17 Or code = 18 Or code = 19 Or code = 20 Then

            Return 5

        ElseIf code = 21 Or code = 22 Or code = 23 Or code = 24 Then

            Return 6

        ElseIf code = 25 Or code = 26 Or code = 27 Or code = 28 Then

            Return 7
        ElseIf code = 29 Or code = 30 Or code = 31 Or code = 32 Then

            Return 8
        ElseIf code = 33 Or code = 34 Or code = 35 Or code = 36 Then

            Return 9
        ElseIf code = 37 Or code = 38 Or code = 39 Or code = 40 Then

            Return 10
        ElseIf code = 41 Or code = 42 Or code = 43 Or code = 44 Then

            Return 11
        ElseIf code = 45 Or code = 46 Or code = 47 Or code = 48 Then

            Return 12
        ElseIf code = 49 Or code = 50 Or code = 51 Or code = 52 Then

            Return 13
        ElseIf code = 53 Or code = 54 Or code = 55 Or code = 56 Then

            Return 14
        ElseIf code = 57 Or code = 58 Or code = 59 Or code = 60 Then

            Return 15
        ElseIf code = 61 Or code = 62 Or code = 63 Or code = 64 Then

            Return 16
        ElseIf code = 65 Or code = 66 Or code = 67 Or code = 68 Then

            Return 17
        ElseIf code = 69 Or code = 70 Or code = 71 Or code = 72 Then

            Return 18
        ElseIf code = 73 Or code = 74 Or code = 75 Or code = 76 Then

            Return 19
        ElseIf code = 77 Or code = 78 Or code = 79 Or code = 80 Then

            Return 20
        ElseIf code = 81 Or code = 82 Or code = 83 Or code = 84 Then

            Return 21
        ElseIf code = 85 Or code = 86 Or code = 87 Or code = 88 Then

            Return 22
        ElseIf code = 89 Or code = 90 Or code = 91 Or code = 92 Then

            Return 23
        ElseIf code = 93 Or code = 94 Or code = 95 Or code = 96 Then

            Return 24
        ElseIf code = 97 Or code = 98 Or code = 99 Or code = 100 Then

            Return 25
        ElseIf code = 101 Or code = 102 Or code = 103 Or code = 104 Then

            Return 26
        ElseIf code = 105 Or code = 106 Or code = 107 Or code = 108 Then

            Return 27
        ElseIf code = 109 Or code = 110 Or code = 111 Or code = 112 Then

            Return 28
        ElseIf code = 113 Or code = 114 Or code = 115 Or code = 116 Then

            Return 29
        ElseIf code = 117 Or code = 118 Or code = 119 Or code = 120 Then

            Return 30
        ElseIf code = 121 Or code = 122 Or code = 123 Or code = 124 Then

            Return 31
        ElseIf code = 125 Or code = 126 Or code = 127 Or code = 128 Then

            Return 32
        ElseIf code = 129 Or code = 130 Or code = 131 Or code = 132 Then

            Return 33
        ElseIf code = 133 Or code = 134 Or code = 135 Or code = 136 Then

            Return 34
        ElseIf code = 137 Or code = 138 Or code = 139 Or code = 140 Then

            Return 35
        ElseIf code = 141 Or code = 142 Or code = 143 Or code = 144 Then

            Return 36
        ElseIf code = 145 Or code = 146 Or code = 147 Or code = 148 Then

            Return 37
        ElseIf code = 149 Or code = 150 Or code = 151 Or code = 152 Then

            Return 38
        ElseIf code = 153 Or code = 154 Or code = 155 Or code = 156 Then

            Return 39
        ElseIf code = 157 Or code = 158 Or code = 159 Or code = 160 Then

            Return 40
        ElseIf code = 161 Or code = 162 Or code = 163 Or code = 164 Then

            Return 41
        ElseIf code = 165 Or code = 166 Or code = 167 Or code = 168 Then

            Return 42
        ElseIf code = 169 Or code = 170 Or code = 171 Or code = 172 Then

            Return 43
        ElseIf code = 173 Or code = 174 Or code = 175 Or code = 176 Then

            Return 44
        ElseIf code = 177 Or code = 178 Or code = 179 Or code = 180 Then

            Return 45
        ElseIf code = 181 Or code = 182 Or code = 183 Or code = 184 Then

            Return 46
        ElseIf code = 185 Or code = 186 Or code = 187 Or code = 188 Then

            Return 47
        ElseIf code = 189 Or code = 190 Or code = 191 Or code = 192 Then

            Return 48
        ElseIf code = 193 Or code = 194 Or code = 195 Or code = 196 Then

            Return 49
        ElseIf code = 197 Or code = 198 Or code = 199 Or code = 200 Then

            Return 50
        ElseIf code = 201 Or code = 202 Or code = 203 Or code = 204 Then

            Return 51
        ElseIf code = 205 Or code = 206 Or code = 207 Or code = 208 Then

            Return 52
        End If

        ' Reached for any channel outside 1 to 208, including zero and negatives, so 0 means no
        ' flame.
        Return 0

    End Function
End Class
