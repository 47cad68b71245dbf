' Stand-in for SQL Server Compact 4.0 (System.Data.SqlServerCe), which no registry here serves and which
' needs Windows. Only the members the program calls; the work is handed to SQLite (Microsoft.Data.Sqlite),
' which reads a database made from DorriDor.sql.

''' <summary>
''' Connection to DorriDor.sdf. As in SQL CE, |DataDirectory| is AppDomain data "DataDirectory", else the
''' program's folder, and the file must already exist; the settings' backslash paths work on any system.
''' </summary>
Public Class SqlCeConnection
    Inherits SqliteConnection

    Public Sub New()
    End Sub

    Public Sub New(ByVal connectionString As String)
        MyBase.New(connectionString)
    End Sub

    Public Overrides Property ConnectionString As String
        Get
            Return MyBase.ConnectionString
        End Get
        Set(ByVal value As String)
            If String.IsNullOrEmpty(value) Then
                MyBase.ConnectionString = value
                Return
            End If
            Dim Folder As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
            If String.IsNullOrEmpty(Folder) Then Folder = AppDomain.CurrentDomain.BaseDirectory
            Dim Builder As New SqliteConnectionStringBuilder(value.Replace("|DataDirectory|", Folder).Replace("\"c, IO.Path.DirectorySeparatorChar))
            Builder.Mode = SqliteOpenMode.ReadWrite
            MyBase.ConnectionString = Builder.ToString()
        End Set
    End Property
End Class

Public Class SqlCeCommand
    Inherits SqliteCommand

    ''' <summary>Nothing in the program begins a transaction, so this only holds what it is given.</summary>
    Public Shadows Property Transaction As SqlCeTransaction
End Class

Public Class SqlCeTransaction
End Class

Public Class SqlCeParameter
    Inherits SqliteParameter

    ''' <summary>SQLite types the value by itself, so the SqlDbType, precision and scale are not needed.</summary>
    Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
        MyBase.New(parameterName, value)
        ' SQLite cuts text to Size whenever it is set, where SQL CE reads 0 as "no limit".
        If size > 0 Then Me.Size = size
        Me.Direction = direction
        Me.IsNullable = isNullable
        Me.SourceColumn = sourceColumn
        Me.SourceVersion = sourceVersion
    End Sub

    ''' <summary>SQLite's parameter drops it; Update reads the Original_ keys through it.</summary>
    Public Overrides Property SourceVersion As DataRowVersion
End Class

''' <summary>
''' Fill and Update come from DbDataAdapter. The commands that save are SQL CE's own type, as the adapters hand
''' them a SqlCeTransaction.
''' </summary>
Public Class SqlCeDataAdapter
    Inherits Common.DbDataAdapter

    Public Shadows Property InsertCommand As SqlCeCommand
        Get
            Return MyBase.InsertCommand
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.InsertCommand = value
        End Set
    End Property

    Public Shadows Property UpdateCommand As SqlCeCommand
        Get
            Return MyBase.UpdateCommand
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.UpdateCommand = value
        End Set
    End Property

    Public Shadows Property DeleteCommand As SqlCeCommand
        Get
            Return MyBase.DeleteCommand
        End Get
        Set(ByVal value As SqlCeCommand)
            MyBase.DeleteCommand = value
        End Set
    End Property
End Class
