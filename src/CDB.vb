Imports MySqlConnector

'The database class: runs a query against MariaDB (MySqlConnector) and returns its rows.
Public Class CDB
    Private m_strConnection As String

    Public Sub New(ByVal strConnection As String)
        m_strConnection = strConnection
    End Sub

    Public Function GetDataTable(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using conn As New MySqlConnection(m_strConnection)
            conn.Open()                                         '연결을 열고 테이블을 채운다.
            Using da As New MySqlDataAdapter(sql, conn)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function
End Class
