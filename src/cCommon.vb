''' <summary>
''' Wraps MySQL access for pages. Conn lazily builds a connection from the tpwbbs connection string
''' and drops it once disposed. SelectQuery fills a DataSet through an adapter. execReader binds
''' each hashtable entry as a named parameter, then loads the rows into the caller's table.
''' </summary>
Public Class cCommon
    Private mConn As MySqlConnection

    ' The page closes and disposes Conn after each query; the next use opens a new one.
    Public ReadOnly Property Conn() As MySqlConnection
        Get
            If mConn Is Nothing Then
                mConn = New MySqlConnection(ConfigurationManager.ConnectionStrings("tpwbbs").ConnectionString)
                AddHandler mConn.Disposed, Sub() mConn = Nothing
            End If
            Return mConn
        End Get
    End Property

    Public Function SelectQuery(ByVal strSQL As String, ByVal vConn As MySqlConnection) As DataSet
        Dim dsData As New DataSet
        Dim daData As New MySqlDataAdapter(strSQL, vConn)

        daData.Fill(dsData)
        Return dsData
    End Function

    Public Sub execReader(ByVal strSQL As String, ByVal htIn As Hashtable, ByVal dt As DataTable)
        Dim cmd As New MySqlCommand(strSQL, Conn)
        Dim de As DictionaryEntry

        For Each de In htIn
            cmd.Parameters.AddWithValue(de.Key, de.Value)
        Next
        Conn.Open()
        ' CloseConnection shuts Conn when the reader closes. Conn must already be closed when
        ' execReader starts, or the Open above throws.
        dt.Load(cmd.ExecuteReader(CommandBehavior.CloseConnection))
    End Sub
End Class
