' Stand-in for SQL Server Compact (System.Data.SqlServerCe), which is not to be had here. It holds
' only the members SweetDiary calls and hands the real work on to SQLite through Mono.Data.Sqlite.
' Errors from SQLite surface as SqlCeException.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeEngine

        Private m_connectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            m_connectionString = connectionString
        End Sub

        ' Creates the empty database file named by Data Source; an existing file is refused.
        Public Sub CreateDatabase()
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = m_connectionString
            Dim file As String = CStr(builder("Data Source"))
            If IO.File.Exists(file) Then
                Throw New SqlCeException("The database file already exists: " & file, Nothing)
            End If
            ' The file is made as an empty SQLite database, not an SQL Server Compact file. Keys
            ' other than Data Source are ignored, so a Password in the connection string encrypts
            ' nothing here, unlike the real engine.
            SqliteConnection.CreateFile(file)
        End Sub

        ''' <summary>
        ''' This does nothing in the stub, whereas the real engine's Dispose releases what the
        ''' engine holds.
        ''' </summary>
        Public Sub Dispose()
        End Sub
    End Class

    Public Class SqlCeConnection

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            Try
                Inner.Open()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand("", Me)
        End Function
    End Class

    Public Class SqlCeParameter

        Friend ReadOnly Inner As SqliteParameter

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Inner = New SqliteParameter(parameterName, value)
        End Sub
    End Class

    Public Class SqlCeParameterCollection

        Private ReadOnly m_inner As SqliteParameterCollection

        Friend Sub New(ByVal inner As SqliteParameterCollection)
            m_inner = inner
        End Sub

        Public Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
            m_inner.Add(value.Inner)
            Return value
        End Function

        Public Sub Clear()
            m_inner.Clear()
        End Sub
    End Class

    Public Class SqlCeCommand

        Private ReadOnly m_inner As SqliteCommand
        Private m_reader As SqliteDataReader

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            m_inner = New SqliteCommand(commandText, connection.Inner)
            Parameters = New SqlCeParameterCollection(m_inner.Parameters)
        End Sub

        Public ReadOnly Property Parameters() As SqlCeParameterCollection

        Public Property CommandText() As String
            Get
                Return m_inner.CommandText
            End Get
            Set(ByVal value As String)
                ' The command is used again while its last reader is open; that reader is done.
                If m_reader IsNot Nothing Then m_reader.Close()
                m_inner.CommandText = value
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Try
                Return m_inner.ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Try
                m_reader = m_inner.ExecuteReader()
                Return New SqlCeDataReader(m_reader)
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function
    End Class

    Public Class SqlCeDataReader

        Private ReadOnly m_inner As SqliteDataReader

        Friend Sub New(ByVal inner As SqliteDataReader)
            m_inner = inner
        End Sub

        Public Function Read() As Boolean
            Return m_inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return m_inner(name)
            End Get
        End Property

        Public Sub Close()
            m_inner.Close()
        End Sub
    End Class

End Namespace
