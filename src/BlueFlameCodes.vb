''' <summary>
''' Maps fixed code strings to other strings through three hard-coded Select Case tables and keeps
''' no state, so its methods may be called in any order and on any instance. getChannels turns an
''' individual code such as "004BLU_A", or a group code such as "1BL_EI", into a "CHAN:" list of
''' channel entries. getYellowCode turns the same codes into a paired code of a parallel YEL/YE
''' family. getChannelsCodesFromGroupCode expands a group code into its individual codes. The three
''' tables must be edited together, because a group's channel list in getChannels names the same
''' channels as the member codes its expansion returns.
''' </summary>
Public Class BlueFlameCodes
    ''' <summary>
    ''' Builds the result by exact match on code. Each entry is a channel number followed by "a255"
    ''' and a comma, so even a single entry ends in a comma: "020BLU_E" gives "CHAN:20a255,". The
    ''' channel number is the code's three-digit prefix with its leading zeros dropped. Matching
    ''' follows Option Compare, which is case-sensitive when it is Binary.
    ''' </summary>
    Public Function getChannels(ByVal code As String) As String
        ' Starts empty so that an unknown code falls through the Select Case without a match and
        ' the method returns a zero-length string rather than Nothing.
        Dim result As String = ""
        Select Case code
            ' The individual codes run in steps of 4, one letter per step, and the prefix is the
            ' channel: "004BLU_A" is channel 4, and the first pass through the letters ends at
            ' "104BLU_Z" on channel 104.
            Case "004BLU_A"
                result = "CHAN:4a255,"
            Case "008BLU_B"
                result = "CHAN:8a255,"
            Case "012BLU_C"
                result = "CHAN:12a255,"
            Case "016BLU_D"
                result = "CHAN:16a255,"
            Case "020BLU_E"
                result = "CHAN:20a255,"
            Case "024BLU_F"
                result = "CHAN:24a255,"
            Case "028BLU_G"
                result = "CHAN:28a255,"
            Case "032BLU_H"
                result = "CHAN:32a255,"
            Case "036BLU_I"
                result = "CHAN:36a255,"
            Case "040BLU_J"
                result = "CHAN:40a255,"
            Case "044BLU_K"
                result = "CHAN:44a255,"
            Case "048BLU_L"
                result = "CHAN:48a255,"
            Case "052BLU_M"
                result = "CHAN:52a255,"
            Case "056BLU_N"
                result = "CHAN:56a255,"
            Case "060BLU_O"
                result = "CHAN:60a255,"
            Case "064BLU_P"
                result = "CHAN:64a255,"
            Case "068BLU_Q"
                result = "CHAN:68a255,"
            Case "072BLU_R"
                result = "CHAN:72a255,"
            Case "076BLU_S"
                result = "CHAN:76a255,"
            Case "080BLU_T"
                result = "CHAN:80a255,"
            Case "084BLU_U"
                result = "CHAN:84a255,"
            Case "088BLU_V"
                result = "CHAN:88a255,"
            Case "092BLU_W"
                result = "CHAN:92a255,"
            Case "096BLU_X"
                result = "CHAN:96a255,"
            Case "100BLU_Y"
                result = "CHAN:100a255,"
            Case "104BLU_Z"
                result = "CHAN:104a255,"
            ' The letters restart at A here, so a letter alone does not identify a code.
            ' "108BLU_A" is channel 108, which is 104 above "004BLU_A", and only the numeric
            ' prefix tells the two apart.
            Case "108BLU_A"
                result = "CHAN:108a255,"
            Case "112BLU_B"
                result = "CHAN:112a255,"
            Case "116BLU_C"
                result = "CHAN:116a255,"
            Case "120BLU_D"
                result = "CHAN:120a255,"
            Case "124BLU_E"
                result = "CHAN:124a255,"
            Case "128BLU_F"
                result = "CHAN:128a255,"
            Case "132BLU_G"
                result = "CHAN:132a255,"
            Case "136BLU_H"
                result = "CHAN:136a255,"
            Case "140BLU_I"
                result = "CHAN:140a255,"
            Case "144BLU_J"
                result = "CHAN:144a255,"
            Case "148BLU_K"
                result = "CHAN:148a255,"
            Case "152BLU_L"
                result = "CHAN:152a255,"
            Case "156BLU_M"
                result = "CHAN:156a255,"
            Case "160BLU_N"
                result = "CHAN:160a255,"
            Case "164BLU_O"
                result = "CHAN:164a255,"
            Case "168BLU_P"
                result = "CHAN:168a255,"
            Case "172BLU_Q"
                result = "CHAN:172a255,"
            Case "176BLU_R"
                result = "CHAN:176a255,"
            Case "180BLU_S"
                result = "CHAN:180a255,"
            Case "184BLU_T"
                result = "CHAN:184a255,"
            Case "188BLU_U"
                result = "CHAN:188a255,"
            Case "192BLU_V"
                result = "CHAN:192a255,"
            Case "196BLU_W"
                result = "CHAN:196a255,"
            Case "200BLU_X"
                result = "CHAN:200a255,"
            Case "204BLU_Y"
                result = "CHAN:204a255,"
            Case "208BLU_Z"
                result = "CHAN:208a255,"

                'Group Codes
            Case "1BL_ALL"
                ' Group codes are split into four banks by their leading digit. Bank 1 covers A to
                ' M on channels 4 to 52, bank 2 covers N to Z on 56 to 104, bank 3 covers A to M
                ' on 108 to 156, and bank 4 covers N to Z on 160 to 208. The ALL list gives the
                ' odd-position letters (A, C … M) first and then the even ones (B, D … L). Its
                ' order therefore differs from the alphabetical order that
                ' getChannelsCodesFromGroupCode returns for the same group.
                result = "CHAN:4a255,12a255,20a255,28a255,36a255,44a255,52a255,8a255,16a255,24a255,32a255,40a255,48a255,"
            Case "1BL_ACEGIKM"
                ' ACEGIKM takes every second letter from A, which is every 8 channels: 4, 12, 20
                ' and so on up to 52. AEIM steps by 16 and AGM steps by 24 over the same span.
                result = "CHAN:4a255,12a255,20a255,28a255,36a255,44a255,52a255,"
            Case "1BL_AEIM"
                result = "CHAN:4a255,20a255,36a255,52a255,"
            Case "1BL_AGM"
                result = "CHAN:4a255,28a255,52a255,"
            ' The letters after the underscore name the members, and the subsets nest inward from
            ' both ends. BDFHJL is the even letters, CEGIK drops A and M from ACEGIKM, and DFHJ
            ' drops B and L from BDFHJL. The nesting continues down to EI (20, 36) and FH (24,
            ' 32).
            Case "1BL_BDFHJL"
                result = "CHAN:8a255,16a255,24a255,32a255,40a255,48a255,"
            Case "1BL_CEGIK"
                result = "CHAN:12a255,20a255,28a255,36a255,44a255,"
            Case "1BL_DFHJ"
                result = "CHAN:16a255,24a255,32a255,40a255,"
            Case "1BL_EGI"
                result = "CHAN:20a255,28a255,36a255,"
            Case "1BL_EI"
                result = "CHAN:20a255,36a255,"
            Case "1BL_FH"
                result = "CHAN:24a255,32a255,"
            ' Bank 2 uses the same pattern shifted by 52 channels, with N in the role of A.
            ' "2BL_NPRTVXZ" mirrors "1BL_ACEGIKM", using 56 to 104 in place of 4 to 52.
            Case "2BL_ALL"
                result = "CHAN:56a255,64a255,72a255,80a255,88a255,96a255,104a255,60a255,68a255,76a255,84a255,92a255,100a255,"
            Case "2BL_NPRTVXZ"
                result = "CHAN:56a255,64a255,72a255,80a255,88a255,96a255,104a255,"
            Case "2BL_NRVZ"
                result = "CHAN:56a255,72a255,88a255,104a255,"
            Case "2BL_NTZ"
                result = "CHAN:56a255,80a255,104a255,"
            Case "2BL_OQSUWY"
                result = "CHAN:60a255,68a255,76a255,84a255,92a255,100a255,"
            Case "2BL_PRTVX"
                result = "CHAN:64a255,72a255,80a255,88a255,96a255,"
            Case "2BL_QSUW"
                result = "CHAN:68a255,76a255,84a255,92a255,"
            Case "2BL_RTV"
                result = "CHAN:72a255,80a255,88a255,"
            Case "2BL_RV"
                result = "CHAN:72a255,88a255,"
            Case "2BL_SU"
                result = "CHAN:76a255,84a255,"
            ' Bank 3 repeats bank 1's letter names with every channel raised by 104. For example,
            ' "3BL_EI" gives 124 and 140, where "1BL_EI" gives 20 and 36.
            Case "3BL_ALL"
                result = "CHAN:108a255,116a255,124a255,132a255,140a255,148a255,156a255,112a255,120a255,128a255,136a255,144a255,152a255,"
            Case "3BL_ACEGIKM"
                result = "CHAN:108a255,116a255,124a255,132a255,140a255,148a255,156a255,"
            Case "3BL_AEIM"
                result = "CHAN:108a255,124a255,140a255,156a255,"
            Case "3BL_AGM"
                result = "CHAN:108a255,132a255,156a255,"
            Case "3BL_BDFHJL"
                result = "CHAN:112a255,120a255,128a255,136a255,144a255,152a255,"
            Case "3BL_CEGIK"
                result = "CHAN:116a255,124a255,132a255,140a255,148a255,"
            Case "3BL_DFHJ"
                result = "CHAN:120a255,128a255,136a255,144a255,"
            Case "3BL_EGI"
                result = "CHAN:124a255,132a255,140a255,"
            Case "3BL_EI"
                result = "CHAN:124a255,140a255,"
            Case "3BL_FH"
                result = "CHAN:128a255,136a255,"
            ' Bank 4 repeats bank 2's letter names with every channel raised by 104. "4BL_SU"
            ' gives 180 and 188, against 76 and 84 for "2BL_SU".
            Case "4BL_ALL"
                result = "CHAN:160a255,168a255,176a255,184a255,192a255,200a255,208a255,164a255,172a255,180a255,188a255,196a255,204a255,"
            Case "4BL_NPRTVXZ"
                result = "CHAN:160a255,168a255,176a255,184a255,192a255,200a255,208a255,"
            Case "4BL_NRVZ"
                result = "CHAN:160a255,176a255,192a255,208a255,"
            Case "4BL_NTZ"
                result = "CHAN:160a255,184a255,208a255,"
            Case "4BL_OQSUWY"
                result = "CHAN:164a255,172a255,180a255,188a255,196a255,204a255,"
            Case "4BL_PRTVX"
                result = "CHAN:168a255,176a255,184a255,192a255,200a255,"
            Case "4BL_QSUW"
                result = "CHAN:172a255,180a255,188a255,196a255,"
            Case "4BL_RTV"
                result = "CHAN:176a255,184a255,192a255,"
            Case "4BL_RV"
                result = "CHAN:176a255,192a255,"
            Case "4BL_SU"
                result = "CHAN:180a255,188a255,"
        End Select

        ' Unmatched input reaches this return still holding the empty string it started with; the
        ' method has no other way of signalling an unknown code.
        Return result
    End Function

    ''' <summary>
    ''' Pairs each code with a code of the YEL/YE family by exact match. For individual codes the
    ''' prefix drops by 2 and keeps three digits with zero padding, the letter is kept, and BLU
    ''' becomes YEL: "004BLU_A" gives "002YEL_A", and "208BLU_Z" gives "206YEL_Z". For group codes
    ''' only the BL tag becomes YE, so "3BL_AGM" gives "3YE_AGM".
    ''' </summary>
    Public Function getYellowCode(ByVal code As String) As String
        ' Left empty when no case matches, so callers get an empty string for codes that are
        ' already yellow, unknown or mistyped.
        Dim result As String = ""
        Select Case code
            Case "004BLU_A"
                result = "002YEL_A"
            Case "008BLU_B"
                result = "006YEL_B"
            Case "012BLU_C"
                result = "010YEL_C"
            Case "016BLU_D"
                result = "014YEL_D"
            Case "020BLU_E"
                result = "018YEL_E"
            Case "024BLU_F"
                result = "022YEL_F"
            Case "028BLU_G"
                result = "026YEL_G"
            Case "032BLU_H"
                result = "030YEL_H"
            Case "036BLU_I"
                result = "034YEL_I"
            Case "040BLU_J"
                result = "038YEL_J"
            Case "044BLU_K"
                result = "042YEL_K"
            Case "048BLU_L"
                result = "046YEL_L"
            Case "052BLU_M"
                result = "050YEL_M"
            Case "056BLU_N"
                result = "054YEL_N"
            Case "060BLU_O"
                result = "058YEL_O"
            Case "064BLU_P"
                result = "062YEL_P"
            Case "068BLU_Q"
                result = "066YEL_Q"
            Case "072BLU_R"
                result = "070YEL_R"
            Case "076BLU_S"
                result = "074YEL_S"
            Case "080BLU_T"
                result = "078YEL_T"
            Case "084BLU_U"
                result = "082YEL_U"
            Case "088BLU_V"
                result = "086YEL_V"
            Case "092BLU_W"
                result = "090YEL_W"
            Case "096BLU_X"
                result = "094YEL_X"
            Case "100BLU_Y"
                result = "098YEL_Y"
            Case "104BLU_Z"
                result = "102YEL_Z"
            ' Second-pass codes follow the same rule: 108 minus 2 gives "106YEL_A". The yellow
            ' letters therefore also repeat, and only the prefix separates "002YEL_A" from
            ' "106YEL_A".
            Case "108BLU_A"
                result = "106YEL_A"
            Case "112BLU_B"
                result = "110YEL_B"
            Case "116BLU_C"
                result = "114YEL_C"
            Case "120BLU_D"
                result = "118YEL_D"
            Case "124BLU_E"
                result = "122YEL_E"
            Case "128BLU_F"
                result = "126YEL_F"
            Case "132BLU_G"
                result = "130YEL_G"
            Case "136BLU_H"
                result = "134YEL_H"
            Case "140BLU_I"
                result = "138YEL_I"
            Case "144BLU_J"
                result = "142YEL_J"
            Case "148BLU_K"
                result = "146YEL_K"
            Case "152BLU_L"
                result = "150YEL_L"
            Case "156BLU_M"
                result = "154YEL_M"
            Case "160BLU_N"
                result = "158YEL_N"
            Case "164BLU_O"
                result = "162YEL_O"
            Case "168BLU_P"
                result = "166YEL_P"
            Case "172BLU_Q"
                result = "170YEL_Q"
            Case "176BLU_R"
                result = "174YEL_R"
            Case "180BLU_S"
                result = "178YEL_S"
            Case "184BLU_T"
                result = "182YEL_T"
            Case "188BLU_U"
                result = "186YEL_U"
            Case "192BLU_V"
                result = "190YEL_V"
            Case "196BLU_W"
                result = "194YEL_W"
            Case "200BLU_X"
                result = "198YEL_X"
            Case "204BLU_Y"
                result = "202YEL_Y"
            Case "208BLU_Z"
                result = "206YEL_Z"

                'Group Codes
            Case "1BL_ALL"
                ' Group codes are not built from their members here. Each one is renamed by
                ' swapping BL for YE, while the bank digit and member letters stay the same.
                result = "1YE_ALL"
            Case "1BL_ACEGIKM"
                result = "1YE_ACEGIKM"
            Case "1BL_AEIM"
                result = "1YE_AEIM"
            Case "1BL_AGM"
                result = "1YE_AGM"
            Case "1BL_BDFHJL"
                result = "1YE_BDFHJL"
            Case "1BL_CEGIK"
                result = "1YE_CEGIK"
            Case "1BL_DFHJ"
                result = "1YE_DFHJ"
            Case "1BL_EGI"
                result = "1YE_EGI"
            Case "1BL_EI"
                result = "1YE_EI"
            Case "1BL_FH"
                result = "1YE_FH"
            Case "2BL_ALL"
                result = "2YE_ALL"
            Case "2BL_NPRTVXZ"
                result = "2YE_NPRTVXZ"
            Case "2BL_NRVZ"
                result = "2YE_NRVZ"
            Case "2BL_NTZ"
                result = "2YE_NTZ"
            Case "2BL_OQSUWY"
                result = "2YE_OQSUWY"
            Case "2BL_PRTVX"
                result = "2YE_PRTVX"
            Case "2BL_QSUW"
                result = "2YE_QSUW"
            Case "2BL_RTV"
                result = "2YE_RTV"
            Case "2BL_RV"
                result = "2YE_RV"
            Case "2BL_SU"
                result = "2YE_SU"
            Case "3BL_ALL"
                result = "3YE_ALL"
            Case "3BL_ACEGIKM"
                result = "3YE_ACEGIKM"
            Case "3BL_AEIM"
                result = "3YE_AEIM"
            Case "3BL_AGM"
                result = "3YE_AGM"
            Case "3BL_BDFHJL"
                result = "3YE_BDFHJL"
            Case "3BL_CEGIK"
                result = "3YE_CEGIK"
            Case "3BL_DFHJ"
                result = "3YE_DFHJ"
            Case "3BL_EGI"
                result = "3YE_EGI"
            Case "3BL_EI"
                result = "3YE_EI"
            Case "3BL_FH"
                result = "3YE_FH"
            ' A new group needs a case here as well as in getChannels and
            ' getChannelsCodesFromGroupCode; otherwise this method returns an empty string for it.
            Case "4BL_ALL"
                result = "4YE_ALL"
            Case "4BL_NPRTVXZ"
                result = "4YE_NPRTVXZ"
            Case "4BL_NRVZ"
                result = "4YE_NRVZ"
            Case "4BL_NTZ"
                result = "4YE_NTZ"
            Case "4BL_OQSUWY"
                result = "4YE_OQSUWY"
            Case "4BL_PRTVX"
                result = "4YE_PRTVX"
            Case "4BL_QSUW"
                result = "4YE_QSUW"
            Case "4BL_RTV"
                result = "4YE_RTV"
            Case "4BL_RV"
                result = "4YE_RV"
            Case "4BL_SU"
                result = "4YE_SU"
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Expands a group code into the individual codes it covers, in ascending channel order. Each
    ''' case sets the result through the function-name variable. A code with no case, including any
    ''' individual code such as "004BLU_A", leaves that variable unset, so the method returns
    ''' Nothing rather than an empty array. Callers must check for Nothing before reading Length or
    ''' looping.
    ''' </summary>
    Public Function getChannelsCodesFromGroupCode(ByVal code As String) As String()

        Select Case code
            Case "1BL_ALL"
                ' This case alone builds the array in a named local before assigning it. The
                ' effect is the same as the array literals assigned directly in the other cases,
                ' and each call creates a new array, so a caller may change it without affecting
                ' later calls.
                Dim result As String() = {"004BLU_A", "008BLU_B", "012BLU_C", "016BLU_D", "020BLU_E", _
                                          "024BLU_F", "028BLU_G", "032BLU_H", "036BLU_I", "040BLU_J", _
                                          "044BLU_K", "048BLU_L", "052BLU_M"}
                getChannelsCodesFromGroupCode = result
            Case "1BL_ACEGIKM"
                ' Member lists hold the same channels as the matching group in getChannels.
                ' "1BL_ACEGIKM" yields seven codes whose prefixes 4, 12 … 52 are exactly its
                ' "CHAN:" entries, so calling getChannels on each member gives one entry per
                ' channel of the group.
                getChannelsCodesFromGroupCode = {"004BLU_A", "012BLU_C", "020BLU_E", "028BLU_G", "036BLU_I", _
                                                "044BLU_K", "052BLU_M"}
            Case "1BL_AEIM"
                getChannelsCodesFromGroupCode = {"004BLU_A", "020BLU_E", "036BLU_I", "052BLU_M"}
            Case "1BL_AGM"
                getChannelsCodesFromGroupCode = {"004BLU_A", "028BLU_G", "052BLU_M"}
            Case "1BL_BDFHJL"
                getChannelsCodesFromGroupCode = {"008BLU_B", "016BLU_D", "024BLU_F", "032BLU_H", "040BLU_J", _
                                                "048BLU_L"}
            Case "1BL_CEGIK"
                getChannelsCodesFromGroupCode = {"012BLU_C", "020BLU_E", "028BLU_G", "036BLU_I", "044BLU_K"}
            Case "1BL_DFHJ"
                getChannelsCodesFromGroupCode = {"016BLU_D", "024BLU_F", "032BLU_H", "040BLU_J"}
            Case "1BL_EGI"
                getChannelsCodesFromGroupCode = {"020BLU_E", "028BLU_G", "036BLU_I"}
            Case "1BL_EI"
                getChannelsCodesFromGroupCode = {"020BLU_E", "036BLU_I"}
            Case "1BL_FH"
                getChannelsCodesFromGroupCode = {"024BLU_F", "032BLU_H"}
            Case "2BL_ALL"
                ' Bank 2 lists thirteen codes, N to Z, with prefixes from 56 to 104 in steps of 4.
                getChannelsCodesFromGroupCode = {"056BLU_N", "060BLU_O", "064BLU_P", "068BLU_Q", "072BLU_R", _
                                                 "076BLU_S", "080BLU_T", "084BLU_U", "088BLU_V", "092BLU_W", _
                                                 "096BLU_X", "100BLU_Y", "104BLU_Z"}
            Case "2BL_NPRTVXZ"
                getChannelsCodesFromGroupCode = {"056BLU_N", "064BLU_P", "072BLU_R", "080BLU_T", "088BLU_V", _
                                                 "096BLU_X", "104BLU_Z"}
            Case "2BL_NRVZ"
                getChannelsCodesFromGroupCode = {"056BLU_N", "072BLU_R", "088BLU_V", "104BLU_Z"}
            Case "2BL_NTZ"
                getChannelsCodesFromGroupCode = {"056BLU_N", "080BLU_T", "104BLU_Z"}
            Case "2BL_OQSUWY"
                getChannelsCodesFromGroupCode = {"060BLU_O", "068BLU_Q", "076BLU_S", "084BLU_U", "092BLU_W", _
                                                 "100BLU_Y"}
            Case "2BL_PRTVX"
                getChannelsCodesFromGroupCode = {"064BLU_P", "072BLU_R", "080BLU_T", "088BLU_V", "096BLU_X"}
            Case "2BL_QSUW"
                getChannelsCodesFromGroupCode = {"068BLU_Q", "076BLU_S", "084BLU_U", "092BLU_W"}
            Case "2BL_RTV"
                getChannelsCodesFromGroupCode = {"072BLU_R", "080BLU_T", "088BLU_V"}
            Case "2BL_RV"
                getChannelsCodesFromGroupCode = {"072BLU_R", "088BLU_V"}
            Case "2BL_SU"
                getChannelsCodesFromGroupCode = {"076BLU_S", "084BLU_U"}
            Case "3BL_ALL"
                ' Bank 3 reuses the letters A to M, so these codes differ from bank 1's only by a
                ' numeric prefix that is 104 higher.
                getChannelsCodesFromGroupCode = {"108BLU_A", "112BLU_B", "116BLU_C", "120BLU_D", "124BLU_E", _
                                                 "128BLU_F", "132BLU_G", "136BLU_H", "140BLU_I", "144BLU_J", _
                                                 "148BLU_K", "152BLU_L", "156BLU_M"}
            Case "3BL_ACEGIKM"
                getChannelsCodesFromGroupCode = {"108BLU_A", "116BLU_C", "124BLU_E", "132BLU_G", "140BLU_I", _
                                                 "148BLU_K", "156BLU_M"}
            Case "3BL_AEIM"
                getChannelsCodesFromGroupCode = {"108BLU_A", "124BLU_E", "140BLU_I", "156BLU_M"}
            Case "3BL_AGM"
                getChannelsCodesFromGroupCode = {"108BLU_A", "132BLU_G", "156BLU_M"}
            Case "3BL_BDFHJL"
                getChannelsCodesFromGroupCode = {"112BLU_B", "120BLU_D", "128BLU_F", "136BLU_H", "144BLU_J", _
                                                 "152BLU_L"}
            Case "3BL_CEGIK"
                getChannelsCodesFromGroupCode = {"116BLU_C", "124BLU_E", "132BLU_G", "140BLU_I", "148BLU_K"}
            Case "3BL_DFHJ"
                getChannelsCodesFromGroupCode = {"120BLU_D", "128BLU_F", "136BLU_H", "144BLU_J"}
            Case "3BL_EGI"
                getChannelsCodesFromGroupCode = {"124BLU_E", "132BLU_G", "140BLU_I"}
            Case "3BL_EI"
                getChannelsCodesFromGroupCode = {"124BLU_E", "140BLU_I"}
            Case "3BL_FH"
                getChannelsCodesFromGroupCode = {"128BLU_F", "136BLU_H"}
            Case "4BL_ALL"
                ' Bank 4 likewise reuses N to Z with prefixes 104 above bank 2, ending at 208, the
                ' highest channel in any table of this class.
                getChannelsCodesFromGroupCode = {"160BLU_N", "164BLU_O", "168BLU_P", "172BLU_Q", "176BLU_R", _
                                                 "180BLU_S", "184BLU_T", "188BLU_U", "192BLU_V", "196BLU_W", _
                                                 "200BLU_X", "204BLU_Y", "208BLU_Z"}
            Case "4BL_NPRTVXZ"
                getChannelsCodesFromGroupCode = {"160BLU_N", "168BLU_P", "176BLU_R", "184BLU_T", "192BLU_V", _
                                                 "200BLU_X", "208BLU_Z"}
            Case "4BL_NRVZ"
                getChannelsCodesFromGroupCode = {"160BLU_N", "176BLU_R", "192BLU_V", "208BLU_Z"}
            Case "4BL_NTZ"
                getChannelsCodesFromGroupCode = {"160BLU_N", "184BLU_T", "208BLU_Z"}
            Case "4BL_OQSUWY"
                getChannelsCodesFromGroupCode = {"164BLU_O", "172BLU_Q", "180BLU_S", "188BLU_U", "196BLU_W", _
                                                 "204BLU_Y"}
            Case "4BL_PRTVX"
                getChannelsCodesFromGroupCode = {"168BLU_P", "176BLU_R", "184BLU_T", "192BLU_V", "200BLU_X"}
            Case "4BL_QSUW"
                getChannelsCodesFromGroupCode = {"172BLU_Q", "180BLU_S", "188BLU_U", "196BLU_W"}
            Case "4BL_RTV"
                getChannelsCodesFromGroupCode = {"176BLU_R", "184BLU_T", "192BLU_V"}
            Case "4BL_RV"
                getChannelsCodesFromGroupCode = {"176BLU_R", "192BLU_V"}
            ' The two-member groups are the innermost pairs of each bank. Every group here has at
            ' least two members, so a result that is not Nothing always holds two or more codes.
            Case "4BL_SU"
                getChannelsCodesFromGroupCode = {"180BLU_S", "188BLU_U"}
        End Select
    End Function
End Class
