' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), which Mono does not implement.
' It holds only the members that ZALLALOR calls and hands the SQL to SQLite through Mono.Data.Sqlite:
' the Data Source is the database file (ZALLALOR.mdb, an SQLite file made from src/ZALLALOR.sql);
' the password is not checked. As Jet does, it binds "?" parameters in order and fills tables with
' typed columns (DATETIME as Date, YESNO as Boolean, INTEGER as Integer, CURRENCY as Decimal).
Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Sqlite As Mono.Data.Sqlite.SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Friend ReadOnly Property IsOpen As Boolean
            Get
                Return Sqlite IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The connection is already open.")
            Dim strFile As String = ""
            For Each strPart As String In ConnectionString.Split(";"c)
                Dim intEqual As Integer = strPart.IndexOf("="c)
                If intEqual > 0 AndAlso strPart.Substring(0, intEqual).Trim().ToLowerInvariant() = "data source" Then
                    strFile = strPart.Substring(intEqual + 1).Trim()
                End If
            Next
            strFile = strFile.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim objSqlite As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & strFile & ";FailIfMissing=True")
            objSqlite.Open()
            Sqlite = objSqlite
        End Sub

        Public Sub Close()
            If IsOpen Then
                Sqlite.Close()
                Sqlite = Nothing
            End If
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim prm As New OleDbParameter With {.Value = value}
            MyBase.Add(prm)
            Return prm
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal dbType As OleDbType) As OleDbParameter
            Return AddWithValue(parameterName, Nothing)
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>The SQLite command, with the "?" parameters bound in order as Jet stores them.</summary>
        Friend Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            If Connection Is Nothing OrElse Not Connection.IsOpen Then Throw New InvalidOperationException("The connection is not open.")
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(CommandText, Connection.Sqlite)
            For Each prm As OleDbParameter In Parameters
                Dim objValue As Object = prm.Value
                If TypeOf objValue Is DateTime Then
                    objValue = CDate(objValue).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                ElseIf TypeOf objValue Is Boolean Then
                    objValue = If(CBool(objValue), 1, 0)
                ElseIf objValue Is Nothing Then
                    objValue = DBNull.Value
                End If
                cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = objValue})
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return ToSqlite().ExecuteScalar()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>
        ''' Adds the rows to the named table, made with typed columns when the DataSet lacks it. A
        ''' closed connection is opened for the fill and closed again; an open one stays open.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim objConn As OleDbConnection = SelectCommand.Connection
            Dim blnWasOpen As Boolean = objConn.IsOpen
            If Not blnWasOpen Then objConn.Open()
            Try
                Dim dt As DataTable = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
                Dim intRows As Integer = 0
                Using rdr As Mono.Data.Sqlite.SqliteDataReader = SelectCommand.ToSqlite().ExecuteReader()
                    For i As Integer = 0 To rdr.FieldCount - 1
                        If Not dt.Columns.Contains(rdr.GetName(i)) Then dt.Columns.Add(rdr.GetName(i), ColumnType(rdr.GetDataTypeName(i)))
                    Next
                    While rdr.Read()
                        Dim row As DataRow = dt.NewRow()
                        For i As Integer = 0 To rdr.FieldCount - 1
                            row(rdr.GetName(i)) = ColumnValue(rdr, i, dt.Columns(rdr.GetName(i)).DataType)
                        Next
                        dt.Rows.Add(row)
                        intRows += 1
                    End While
                End Using
                dt.AcceptChanges()
                Return intRows
            Finally
                If Not blnWasOpen Then objConn.Close()
            End Try
        End Function

        Private Shared Function ColumnType(ByVal strDeclared As String) As Type
            Select Case If(strDeclared, "").ToUpperInvariant()
                Case "INTEGER" : Return GetType(Integer)
                Case "CURRENCY" : Return GetType(Decimal)
                Case "DATETIME" : Return GetType(DateTime)
                Case "YESNO" : Return GetType(Boolean)
                Case Else : Return GetType(String)
            End Select
        End Function

        ''' <summary>
        ''' The stored value as the column's type. Dates are kept as the text they were written in,
        ''' such as a DateTimePicker's Text, and read back in the current culture or ISO form.
        ''' </summary>
        Private Shared Function ColumnValue(ByVal rdr As Mono.Data.Sqlite.SqliteDataReader, ByVal i As Integer, ByVal typ As Type) As Object
            If rdr.IsDBNull(i) Then Return DBNull.Value
            If typ Is GetType(DateTime) Then
                Dim strDate As String = rdr.GetString(i)
                Dim dtmValue As DateTime
                If DateTime.TryParse(strDate, dtmValue) OrElse DateTime.TryParse(strDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtmValue) Then Return dtmValue
                Return DBNull.Value
            End If
            Dim objRaw As Object = rdr.GetValue(i)
            If typ IsNot GetType(String) AndAlso TypeOf objRaw Is String AndAlso CStr(objRaw).Trim() = "" Then Return DBNull.Value
            Return Convert.ChangeType(objRaw, typ, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>Declared by tasteList and never used.</summary>
    Public Class OleDbCommandBuilder
    End Class

End Namespace
