' Stand-in for the Microsoft Jet OLE DB 4.0 provider (a Windows component), compiled into the
' program only when it is not built on Windows. It holds just the members Form1.ambildata calls
' and hands the query to Debian's mdbtools (mdb-sql), which reads the Access .mdb file.
Imports System.Data.Common
Imports System.Diagnostics
Imports System.IO

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public ReadOnly DataSource As String

        Public Sub New(connectionString As String)
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim value As Object = Nothing
            builder.TryGetValue("Data Source", value)
            ' Only the Data Source keyword is read. Provider and every other keyword are ignored,
            ' while the real OleDbConnection uses Provider to choose the OLE DB provider.
            DataSource = CStr(value)
        End Sub

        ' Fails as Jet does when the file is missing or is not an Access database
        Public Sub Open()
            If Not File.Exists(DataSource) Then Throw New FileNotFoundException("Could not find file '" & DataSource & "'.")
            Dim header(18) As Byte
            Using fs As FileStream = File.OpenRead(DataSource)
                fs.Read(header, 0, header.Length)
            End Using
            Dim kind As String = Text.Encoding.ASCII.GetString(header, 4, 15)
            If kind <> "Standard Jet DB" AndAlso kind <> "Standard ACE DB" Then
                Throw New InvalidDataException("Unrecognized database format '" & DataSource & "'.")
            End If
        End Sub

        ''' <summary>
        ''' Dispose does nothing in this stub, unlike the real OleDbConnection, whose Dispose closes
        ''' an open connection; here no connection is ever held, and Open only checks the file.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        ''' <summary>
        ''' The name is dropped and only the value is kept in order. The markers are matched by
        ''' position, as in real OleDb. This Sub returns nothing, unlike the real AddWithValue,
        ''' which returns the OleDbParameter it adds.
        ''' </summary>
        Public Sub AddWithValue(parameterName As String, value As Object)
            Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly query As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection()

        Public Sub New(cmdText As String, connection As OleDbConnection)
            query = cmdText
            Me.connection = connection
        End Sub

        ' Fills the positional "?" markers in order with quoted literals and runs the query with mdb-sql
        Public Function ExecuteReader() As OleDbDataReader
            ' Unlike the real OleDbCommand, this never checks that the connection was opened. Each
            ' parameter is turned into text with CStr instead of being bound with its type.
            Dim sql As New Text.StringBuilder()
            Dim index As Integer = 0
            For Each c As Char In query
                If c = "?"c Then
                    sql.Append("'" & CStr(Parameters(index)).Replace("'", "''") & "'")
                    index += 1
                Else
                    sql.Append(c)
                End If
            Next

            Dim info As New ProcessStartInfo("mdb-sql", "-P -F -d ""|"" """ & connection.DataSource & """")
            info.UseShellExecute = False
            info.RedirectStandardInput = True
            info.RedirectStandardOutput = True
            info.RedirectStandardError = True
            Dim output, errors As String
            Using p As Process = Process.Start(info)
                p.StandardInput.WriteLine(sql.ToString().Replace(vbCr, " ").Replace(vbLf, " ") & ";")
                p.StandardInput.Close()
                Dim errorTask = p.StandardError.ReadToEndAsync()
                output = p.StandardOutput.ReadToEnd()
                errors = errorTask.Result
                p.WaitForExit()
            End Using

            ' The first line holds the column names; mdb-sql prints none when the query fails
            Dim lines As String() = output.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If lines.Length = 0 Then Throw New InvalidOperationException(errors.Trim())
            Dim table As New DataTable()
            For Each name As String In lines(0).Split("|"c)
                ' Columns.Add with only a name makes String columns, so every value comes back as
                ' text. Jet gives typed values such as dates and numbers.
                table.Columns.Add(name)
            Next
            For i As Integer = 1 To lines.Length - 1
                table.Rows.Add(lines(i).Split("|"c))
            Next
            Return New OleDbDataReader(table.CreateDataReader())
        End Function
    End Class

    ' A DbDataReader over the rows mdb-sql returned
    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly r As DataTableReader

        Public Sub New(rows As DataTableReader)
            r = rows
        End Sub

        Public Overrides ReadOnly Property Depth As Integer = 0
        Public Overrides ReadOnly Property RecordsAffected As Integer = -1
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return r.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return r.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return r.IsClosed
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return r(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return r(name)
            End Get
        End Property

        Public Overrides Sub Close()
            r.Close()
        End Sub
        Public Overrides Function Read() As Boolean
            Return r.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return r.NextResult()
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Return r.GetSchemaTable()
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return r.GetEnumerator()
        End Function
        Public Overrides Function GetName(ordinal As Integer) As String
            Return r.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return r.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return r.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return r.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return r.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(values As Object()) As Integer
            Return r.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return r.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return r.GetString(ordinal)
        End Function
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return r.GetBoolean(ordinal)
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return r.GetByte(ordinal)
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return r.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return r.GetDateTime(ordinal)
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return r.GetDecimal(ordinal)
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return r.GetDouble(ordinal)
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return r.GetFloat(ordinal)
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return r.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return r.GetInt16(ordinal)
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return r.GetInt32(ordinal)
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return r.GetInt64(ordinal)
        End Function
    End Class
End Namespace
