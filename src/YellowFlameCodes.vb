''' <summary>
''' The yellow flame codes: the same letters, banks and groups as BlueFlameCodes, each on the yellow
''' channel of its flame unit, 2 below the blue one. The methods must list the same codes.
''' </summary>
Public Class YellowFlameCodes
    ''' <summary>
    ''' Returns the channel string for a single yellow code or a group code, or "" for an unknown code.
    ''' </summary>
    Public Function getChannels(ByVal code As String) As String
        ' The result starts empty so that any code not matched below comes back as "" rather than
        ' raising an error.
        Dim result As String = ""
        ' Codes are matched as whole strings exactly as listed. No number or letter is read out of
        ' the code, so a new code needs its own Case.
        Select Case code
            ' For each of the 52 single codes, the three-digit prefix is its channel. Channels
            ' climb by 4 a letter: for letter k (A = 0) in run r (0 for 002–102, 1 for 106–206)
            ' the channel is 2 + 4 × (26r + k). So "138YEL_I", with I = 8 in run 1, gives 2 + 4 ×
            ' 34 = 138.
            Case "002YEL_A"
                result = "CHAN:2a255,"
            Case "006YEL_B"
                result = "CHAN:6a255,"
            Case "010YEL_C"
                result = "CHAN:10a255,"
            Case "014YEL_D"
                result = "CHAN:14a255,"
            Case "018YEL_E"
                result = "CHAN:18a255,"
            Case "022YEL_F"
                result = "CHAN:22a255,"
            Case "026YEL_G"
                result = "CHAN:26a255,"
            Case "030YEL_H"
                result = "CHAN:30a255,"
            Case "034YEL_I"
                result = "CHAN:34a255,"
            Case "038YEL_J"
                result = "CHAN:38a255,"
            Case "042YEL_K"
                result = "CHAN:42a255,"
            Case "046YEL_L"
                result = "CHAN:46a255,"
            Case "050YEL_M"
                result = "CHAN:50a255,"
            Case "054YEL_N"
                result = "CHAN:54a255,"
            Case "058YEL_O"
                result = "CHAN:58a255,"
            Case "062YEL_P"
                result = "CHAN:62a255,"
            Case "066YEL_Q"
                result = "CHAN:66a255,"
            Case "070YEL_R"
                result = "CHAN:70a255,"
            Case "074YEL_S"
                result = "CHAN:74a255,"
            Case "078YEL_T"
                result = "CHAN:78a255,"
            Case "082YEL_U"
                result = "CHAN:82a255,"
            Case "086YEL_V"
                result = "CHAN:86a255,"
            Case "090YEL_W"
                result = "CHAN:90a255,"
            Case "094YEL_X"
                result = "CHAN:94a255,"
            Case "098YEL_Y"
                result = "CHAN:98a255,"
            Case "102YEL_Z"
                result = "CHAN:102a255,"
            ' The letters start again at A here. Channels 106 to 154 (A to M) make up bank 3 and
            ' 158 to 206 (N to Z) bank 4, as 2 to 50 and 54 to 102 make up banks 1 and 2. So a
            ' letter alone does not pick out one flame.
            Case "106YEL_A"
                result = "CHAN:106a255,"
            Case "110YEL_B"
                result = "CHAN:110a255,"
            Case "114YEL_C"
                result = "CHAN:114a255,"
            Case "118YEL_D"
                result = "CHAN:118a255,"
            Case "122YEL_E"
                result = "CHAN:122a255,"
            Case "126YEL_F"
                result = "CHAN:126a255,"
            Case "130YEL_G"
                result = "CHAN:130a255,"
            Case "134YEL_H"
                result = "CHAN:134a255,"
            Case "138YEL_I"
                result = "CHAN:138a255,"
            Case "142YEL_J"
                result = "CHAN:142a255,"
            Case "146YEL_K"
                result = "CHAN:146a255,"
            Case "150YEL_L"
                result = "CHAN:150a255,"
            Case "154YEL_M"
                result = "CHAN:154a255,"
            Case "158YEL_N"
                result = "CHAN:158a255,"
            Case "162YEL_O"
                result = "CHAN:162a255,"
            Case "166YEL_P"
                result = "CHAN:166a255,"
            Case "170YEL_Q"
                result = "CHAN:170a255,"
            Case "174YEL_R"
                result = "CHAN:174a255,"
            Case "178YEL_S"
                result = "CHAN:178a255,"
            Case "182YEL_T"
                result = "CHAN:182a255,"
            Case "186YEL_U"
                result = "CHAN:186a255,"
            Case "190YEL_V"
                result = "CHAN:190a255,"
            Case "194YEL_W"
                result = "CHAN:194a255,"
            Case "198YEL_X"
                result = "CHAN:198a255,"
            Case "202YEL_Y"
                result = "CHAN:202a255,"
            Case "206YEL_Z"
                result = "CHAN:206a255,"
                'Group Codes
            Case "1YE_ALL"
                ' A group puts several channels after one "CHAN:" prefix, and its leading digit is
                ' the bank. In each ALL string, every second letter from A (channels 2 to 50)
                ' comes first and B to L come after. That order differs from the letter order
                ' getChannelsCodesFromGroupCode returns for the same group.
                result = "CHAN:2a255,10a255,18a255,26a255,34a255,42a255,50a255,6a255,14a255,22a255,30a255,38a255,46a255,"
            ' ACEGIKM and BDFHJL split the bank into two alternating halves that together give the
            ' same 13 channels as 1YE_ALL.
            Case "1YE_ACEGIKM"
                result = "CHAN:2a255,10a255,18a255,26a255,34a255,42a255,50a255,"
            ' AEIM takes every fourth letter (2, 18, 34, 50, a step of 16) and AGM every sixth (2,
            ' 26, 50, a step of 24). Both keep the two ends of the bank.
            Case "1YE_AEIM"
                result = "CHAN:2a255,18a255,34a255,50a255,"
            Case "1YE_AGM"
                result = "CHAN:2a255,26a255,50a255,"
            Case "1YE_BDFHJL"
                result = "CHAN:6a255,14a255,22a255,30a255,38a255,46a255,"
            ' CEGIK, DFHJ, EGI, EI and FH each sit symmetric about G, the middle of A to M at
            ' channel 26, narrowing toward it. CEGIK and EGI include G; the other three do not.
            Case "1YE_CEGIK"
                result = "CHAN:10a255,18a255,26a255,34a255,42a255,"
            Case "1YE_DFHJ"
                result = "CHAN:14a255,22a255,30a255,38a255,"
            Case "1YE_EGI"
                result = "CHAN:18a255,26a255,34a255,"
            Case "1YE_EI"
                result = "CHAN:18a255,34a255,"
            Case "1YE_FH"
                result = "CHAN:22a255,30a255,"
            ' Bank 2 has the same ten group shapes on N to Z (channels 54 to 102). NPRTVXZ matches
            ' ACEGIKM, OQSUWY matches BDFHJL, and T at 78 is the middle letter the inner groups
            ' gather around.
            Case "2YE_ALL"
                result = "CHAN:54a255,62a255,70a255,78a255,86a255,94a255,102a255,58a255,66a255,74a255,82a255,90a255,98a255,"
            Case "2YE_NPRTVXZ"
                result = "CHAN:54a255,62a255,70a255,78a255,86a255,94a255,102a255,"
            Case "2YE_NRVZ"
                result = "CHAN:54a255,70a255,86a255,102a255,"
            Case "2YE_NTZ"
                result = "CHAN:54a255,78a255,102a255,"
            Case "2YE_OQSUWY"
                result = "CHAN:58a255,66a255,74a255,82a255,90a255,98a255,"
            Case "2YE_PRTVX"
                result = "CHAN:62a255,70a255,78a255,86a255,94a255,"
            Case "2YE_QSUW"
                result = "CHAN:66a255,74a255,82a255,90a255,"
            Case "2YE_RTV"
                result = "CHAN:70a255,78a255,86a255,"
            Case "2YE_RV"
                result = "CHAN:70a255,86a255,"
            Case "2YE_SU"
                result = "CHAN:74a255,82a255,"
            ' Bank 3 repeats the bank 1 groups letter for letter with every channel 104 higher:
            ' 1YE_AGM gives 2, 26, 50 and 3YE_AGM gives 106, 130, 154.
            Case "3YE_ALL"
                result = "CHAN:106a255,114a255,122a255,130a255,138a255,146a255,154a255,110a255,118a255,126a255,134a255,142a255,150a255,"
            Case "3YE_ACEGIKM"
                result = "CHAN:106a255,114a255,122a255,130a255,138a255,146a255,154a255,"
            Case "3YE_AEIM"
                result = "CHAN:106a255,122a255,138a255,154a255,"
            Case "3YE_AGM"
                result = "CHAN:106a255,130a255,154a255,"
            Case "3YE_BDFHJL"
                result = "CHAN:110a255,118a255,126a255,134a255,142a255,150a255,"
            Case "3YE_CEGIK"
                result = "CHAN:114a255,122a255,130a255,138a255,146a255,"
            Case "3YE_DFHJ"
                result = "CHAN:118a255,126a255,134a255,142a255,"
            Case "3YE_EGI"
                result = "CHAN:122a255,130a255,138a255,"
            Case "3YE_EI"
                result = "CHAN:122a255,138a255,"
            Case "3YE_FH"
                result = "CHAN:126a255,134a255,"
            ' Bank 4 is bank 2 shifted by 104 in the same way; for example, 2YE_SU gives 74, 82
            ' and 4YE_SU gives 178, 186.
            Case "4YE_ALL"
                result = "CHAN:158a255,166a255,174a255,182a255,190a255,198a255,206a255,162a255,170a255,178a255,186a255,194a255,202a255,"
            Case "4YE_NPRTVXZ"
                result = "CHAN:158a255,166a255,174a255,182a255,190a255,198a255,206a255,"
            Case "4YE_NRVZ"
                result = "CHAN:158a255,174a255,190a255,206a255,"
            Case "4YE_NTZ"
                result = "CHAN:158a255,182a255,206a255,"
            Case "4YE_OQSUWY"
                result = "CHAN:162a255,170a255,178a255,186a255,194a255,202a255,"
            Case "4YE_PRTVX"
                result = "CHAN:166a255,174a255,182a255,190a255,198a255,"
            Case "4YE_QSUW"
                result = "CHAN:170a255,178a255,186a255,194a255,"
            Case "4YE_RTV"
                result = "CHAN:174a255,182a255,190a255,"
            Case "4YE_RV"
                result = "CHAN:174a255,190a255,"
            Case "4YE_SU"
                result = "CHAN:178a255,186a255,"
        End Select
        ' A non-empty result always starts with "CHAN:" and ends in a comma. So two results cannot
        ' be joined as they stand without a second "CHAN:" landing in the middle.
        Return result
    End Function

    ''' <summary>
    ''' Expands a group code into the single yellow codes it covers, in letter order. Any other code
    ''' returns Nothing.
    ''' </summary>
    Public Function getChannelsCodesFromGroupCode(ByVal code As String) As String()
        ' With no Case Else, a single code such as "002YEL_A" is not echoed back as a one-item
        ' array, so a loop over the result must check for Nothing first.
        Select Case code
            Case "1YE_ALL"
                ' Fed code by code to getChannels, each array yields the same channels its group
                ' code gives there. For example, 1YE_EI gives "018YEL_E" and "034YEL_I", which map
                ' to "CHAN:18a255," and "CHAN:34a255,", the two channels of getChannels("1YE_EI").
                getChannelsCodesFromGroupCode = {"002YEL_A", "006YEL_B", "010YEL_C", "014YEL_D", "018YEL_E", _
                                                 "022YEL_F", "026YEL_G", "030YEL_H", "034YEL_I", "038YEL_J", _
                                                 "042YEL_K", "046YEL_L", "050YEL_M"}
            ' Array sizes follow the letter pattern in every bank: 13 for ALL, 7 and 6 for the
            ' alternating halves, 4 and 3 for the groups that keep both ends, then 5, 4, 3, 2 and
            ' 2 for the centred ones.
            Case "1YE_ACEGIKM"
                getChannelsCodesFromGroupCode = {"002YEL_A", "010YEL_C", "018YEL_E", "026YEL_G", "034YEL_I", _
                                                 "042YEL_K", "050YEL_M"}
            Case "1YE_AEIM"
                getChannelsCodesFromGroupCode = {"002YEL_A", "018YEL_E", "034YEL_I", "050YEL_M"}
            Case "1YE_AGM"
                getChannelsCodesFromGroupCode = {"002YEL_A", "026YEL_G", "050YEL_M"}
            Case "1YE_BDFHJL"
                getChannelsCodesFromGroupCode = {"006YEL_B", "014YEL_D", "022YEL_F", "030YEL_H", "038YEL_J", _
                                                 "046YEL_L"}
            Case "1YE_CEGIK"
                getChannelsCodesFromGroupCode = {"010YEL_C", "018YEL_E", "026YEL_G", "034YEL_I", "042YEL_K"}
            Case "1YE_DFHJ"
                getChannelsCodesFromGroupCode = {"014YEL_D", "022YEL_F", "030YEL_H", "038YEL_J"}
            Case "1YE_EGI"
                getChannelsCodesFromGroupCode = {"018YEL_E", "026YEL_G", "034YEL_I"}
            Case "1YE_EI"
                getChannelsCodesFromGroupCode = {"018YEL_E", "034YEL_I"}
            Case "1YE_FH"
                getChannelsCodesFromGroupCode = {"022YEL_F", "030YEL_H"}
            ' Bank 2 runs from "054YEL_N" to "102YEL_Z". A change to a group's letters must be
            ' made both here and in getChannels, since neither method reads the other.
            Case "2YE_ALL"
                getChannelsCodesFromGroupCode = {"054YEL_N", "058YEL_O", "062YEL_P", "066YEL_Q", "070YEL_R", _
                                                 "074YEL_S", "078YEL_T", "082YEL_U", "086YEL_V", "090YEL_W", _
                                                 "094YEL_X", "098YEL_Y", "102YEL_Z"}
            Case "2YE_NPRTVXZ"
                getChannelsCodesFromGroupCode = {"054YEL_N", "062YEL_P", "070YEL_R", "078YEL_T", "086YEL_V", _
                                                 "094YEL_X", "102YEL_Z"}
            Case "2YE_NRVZ"
                getChannelsCodesFromGroupCode = {"054YEL_N", "070YEL_R", "086YEL_V", "102YEL_Z"}
            Case "2YE_NTZ"
                getChannelsCodesFromGroupCode = {"054YEL_N", "078YEL_T", "102YEL_Z"}
            Case "2YE_OQSUWY"
                getChannelsCodesFromGroupCode = {"058YEL_O", "066YEL_Q", "074YEL_S", "082YEL_U", "090YEL_W", _
                                                 "098YEL_Y"}
            Case "2YE_PRTVX"
                getChannelsCodesFromGroupCode = {"062YEL_P", "070YEL_R", "078YEL_T", "086YEL_V", "094YEL_X"}
            Case "2YE_QSUW"
                getChannelsCodesFromGroupCode = {"066YEL_Q", "074YEL_S", "082YEL_U", "090YEL_W"}
            Case "2YE_RTV"
                getChannelsCodesFromGroupCode = {"070YEL_R", "078YEL_T", "086YEL_V"}
            Case "2YE_RV"
                getChannelsCodesFromGroupCode = {"070YEL_R", "086YEL_V"}
            Case "2YE_SU"
                getChannelsCodesFromGroupCode = {"074YEL_S", "082YEL_U"}
            ' Bank 3 reuses the letters A to M with higher prefixes, so "106YEL_A" and "002YEL_A"
            ' are different flames although both are letter A.
            Case "3YE_ALL"
                getChannelsCodesFromGroupCode = {"106YEL_A", "110YEL_B", "114YEL_C", "118YEL_D", "122YEL_E", _
                                                 "126YEL_F", "130YEL_G", "134YEL_H", "138YEL_I", "142YEL_J", _
                                                 "146YEL_K", "150YEL_L", "154YEL_M"}
            Case "3YE_ACEGIKM"
                getChannelsCodesFromGroupCode = {"106YEL_A", "114YEL_C", "122YEL_E", "130YEL_G", "138YEL_I", _
                                                 "146YEL_K", "154YEL_M"}
            Case "3YE_AEIM"
                getChannelsCodesFromGroupCode = {"106YEL_A", "122YEL_E", "138YEL_I", "154YEL_M"}
            Case "3YE_AGM"
                getChannelsCodesFromGroupCode = {"106YEL_A", "130YEL_G", "154YEL_M"}
            Case "3YE_BDFHJL"
                getChannelsCodesFromGroupCode = {"110YEL_B", "118YEL_D", "126YEL_F", "134YEL_H", "142YEL_J", _
                                                 "150YEL_L"}
            Case "3YE_CEGIK"
                getChannelsCodesFromGroupCode = {"114YEL_C", "122YEL_E", "130YEL_G", "138YEL_I", "146YEL_K"}
            Case "3YE_DFHJ"
                getChannelsCodesFromGroupCode = {"118YEL_D", "126YEL_F", "134YEL_H", "142YEL_J"}
            Case "3YE_EGI"
                getChannelsCodesFromGroupCode = {"122YEL_E", "130YEL_G", "138YEL_I"}
            Case "3YE_EI"
                getChannelsCodesFromGroupCode = {"122YEL_E", "138YEL_I"}
            Case "3YE_FH"
                getChannelsCodesFromGroupCode = {"126YEL_F", "134YEL_H"}
            ' Each bank 4 group is the bank 2 group of the same letters with 104 added to every
            ' prefix, so 2YE_NTZ's 054, 078, 102 become 158, 182, 206 here.
            Case "4YE_ALL"
                getChannelsCodesFromGroupCode = {"158YEL_N", "162YEL_O", "166YEL_P", "170YEL_Q", "174YEL_R", _
                                                 "178YEL_S", "182YEL_T", "186YEL_U", "190YEL_V", "194YEL_W", _
                                                 "198YEL_X", "202YEL_Y", "206YEL_Z"}
            Case "4YE_NPRTVXZ"
                getChannelsCodesFromGroupCode = {"158YEL_N", "166YEL_P", "174YEL_R", "182YEL_T", "190YEL_V", _
                                                 "198YEL_X", "206YEL_Z"}
            Case "4YE_NRVZ"
                getChannelsCodesFromGroupCode = {"158YEL_N", "174YEL_R", "190YEL_V", "206YEL_Z"}
            Case "4YE_NTZ"
                getChannelsCodesFromGroupCode = {"158YEL_N", "182YEL_T", "206YEL_Z"}
            Case "4YE_OQSUWY"
                getChannelsCodesFromGroupCode = {"162YEL_O", "170YEL_Q", "178YEL_S", "186YEL_U", "194YEL_W", _
                                                 "202YEL_Y"}
            Case "4YE_PRTVX"
                getChannelsCodesFromGroupCode = {"166YEL_P", "174YEL_R", "182YEL_T", "190YEL_V", "198YEL_X"}
            Case "4YE_QSUW"
                getChannelsCodesFromGroupCode = {"170YEL_Q", "178YEL_S", "186YEL_U", "194YEL_W"}
            Case "4YE_RTV"
                getChannelsCodesFromGroupCode = {"174YEL_R", "182YEL_T", "190YEL_V"}
            Case "4YE_RV"
                getChannelsCodesFromGroupCode = {"174YEL_R", "190YEL_V"}
            Case "4YE_SU"
                getChannelsCodesFromGroupCode = {"178YEL_S", "186YEL_U"}
        End Select
    End Function
End Class
