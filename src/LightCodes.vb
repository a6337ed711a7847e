' Looks up light codes in an Access database through the Jet OLE DB provider. The constructor
' replaces Data.mdb with a fresh copy of Data.dat and builds the connection. Each query opens and
' closes that connection around a single command, and RemoveMDB deletes the working copy.
Imports System.Data.OleDb
Imports System.IO
Public Class LightCodes
    Private MDBPath As String = AppDomain.CurrentDomain.BaseDirectory & "Data.mdb"
    Private DataPath As String = AppDomain.CurrentDomain.BaseDirectory & "Data.dat"
    Private cn As OleDbConnection

    ''' <summary>
    ''' Any earlier Data.mdb is deleted first, because File.Copy without overwrite throws when the
    ''' target file exists.
    ''' </summary>
    Public Sub New()
        If File.Exists(MDBPath) Then
            File.Delete(MDBPath)
        End If
        File.Copy(DataPath, MDBPath)
        cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + MDBPath)
    End Sub

    Public Sub RemoveMDB()
        File.Delete(MDBPath)
    End Sub

    Public Function isLightCode(ByVal code As String) As Boolean
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        Dim CheckNumber As Boolean = False

        dr = Nothing
        cn.Open()

        ' OLE DB parameters are bound by position, so the ? takes the first parameter, and a
        ' Nothing code is sent as an empty string. The result is True when at least one row
        ' matches.
        cmd = New OleDbCommand("select channels from Light where code=?", cn)
        cmd.Parameters.AddWithValue("@code", If(code, ""))

        dr = cmd.ExecuteReader()

        While dr.Read = True
            CheckNumber = True
        End While

        cn.Close()
        Return CheckNumber

    End Function

    Public Function getChannelsFromCode(ByVal code As String) As String
        Dim ChannelsNumber As String = ""
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        dr = Nothing
        cn.Open()

        cmd = New OleDbCommand("select channels from Light where code=?", cn)
        cmd.Parameters.AddWithValue("@code", If(code, ""))

        dr = cmd.ExecuteReader()

        ' When several rows match, the last row's channels value is returned; when none match, the
        ' empty string is returned.
        While dr.Read = True
            ChannelsNumber = dr.GetString(0)
        End While

        cn.Close()
        Return ChannelsNumber
    End Function

End Class
