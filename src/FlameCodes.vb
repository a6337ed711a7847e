' Looks up flame codes in a Jet database read from Data.dat next to the executable, through one
' connection that every query method shares. Each lookup opens that connection, runs a
' parameterized select on the Flame or FlameGroup table keyed by a code, reads every matching row
' and then closes it, so calls on one instance must not overlap. isGroupCode checks only the text
' of the code and never touches the database. RemoveMDB deletes Data.mdb, a file that no query
' here opens.
Imports System.Data.OleDb

Public Class FlameCodes
    Private MDBPath As String = System.AppDomain.CurrentDomain.BaseDirectory & "Data.mdb"
    Private DataPath As String = System.AppDomain.CurrentDomain.BaseDirectory & "Data.dat"
    ''' <summary>
    ''' The connection stays closed between calls, and each lookup opens and closes it itself.
    ''' </summary>
    Private cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DataPath)

    Public Sub RemoveMDB()
        IO.File.Delete(MDBPath)
    End Sub

    Public Function isFlameCode(ByVal code As String) As Boolean
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim result As Boolean = False
        dr = Nothing
        cn.Open()

        cmd = New OleDbCommand("select channels from Flame where code=?", cn)
        ' A Nothing code is sent as an empty string rather than a null parameter.
        cmd.Parameters.AddWithValue("?", If(code, ""))
        dr = cmd.ExecuteReader()

        ' Any matching row makes the result True, and with none it stays False.
        While dr.Read()
            result = True
        End While

        cn.Close()

        Return result
    End Function

    Public Function getChannelsFromCode(ByVal code As String) As String
        Dim result As String = ""
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        cn.Open()

        cmd = New OleDbCommand("select channels from Flame where code=?", cn)
        cmd.Parameters.AddWithValue("?", If(code, ""))
        dr = cmd.ExecuteReader()

        ' When several rows match, the last one read wins, and with no match an empty string is
        ' returned.
        While dr.Read()
            result = dr.GetString(0)
        End While

        cn.Close()

        Return result

    End Function

    Public Function convertColorToYellowCode(ByVal code As String) As String
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        Dim result As String = ""

        cn.Open()
        cmd = New OleDbCommand("select yellowCode from Flame where code=?", cn)
        cmd.Parameters.AddWithValue("?", If(code, ""))
        dr = cmd.ExecuteReader()

        While dr.Read()
            result = dr.GetString(0)
        End While

        cn.Close()

        Return result
    End Function

    Public Function getChannelsCodesFromGroupCode(ByVal code As String) As String()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader = Nothing
        ' The single codes of the group, one entry a member; a code that is no group gives none.
        Dim result(-1) As String
        Dim i As Integer

        cn.Open()
        i = 0
        cmd = New OleDbCommand("select code from FlameGroup where groupCode=?", cn)
        cmd.Parameters.AddWithValue("?", If(code, ""))
        dr = cmd.ExecuteReader()
        While dr.Read()
            ' The array grows one slot per row, so three members end at indexes 0 to 2.
            ReDim Preserve result(i)
            result(i) = dr.GetString(0)
            i += 1
        End While

        cn.Close()

        Return result

    End Function

    Public Function isGroupCode(ByVal code As String) As Boolean
        Dim result As Boolean = False

        ' This is only a substring test: "XRD1" counts because it contains "RD". A Nothing code
        ' throws here, unlike in the lookups.
        If code.Contains("RD") = True Or code.Contains("BL") = True Or code.Contains("YE") = True Or code.Contains("GR") = True Then result = True Else result = False

        Return result
    End Function

    Public Function getFlameCode(ByVal code As String) As Integer
        Dim cmd As OleDbCommand
        Dim result As Integer
        Dim dr As OleDbDataReader = Nothing

        cn.Open()
        cmd = New OleDbCommand("select FCode from Flame where code=?", cn)
        cmd.Parameters.AddWithValue("?", If(code, ""))
        dr = cmd.ExecuteReader()
        ' Without a matching row the result keeps the Integer default of 0.
        While dr.Read()
            result = dr.GetInt32(0)
        End While

        cn.Close()

        Return result

    End Function
End Class
