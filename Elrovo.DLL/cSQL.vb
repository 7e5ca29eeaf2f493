''' <summary>
''' Data access of the program. Every server type runs on MariaDB here (see README).
''' </summary>
Public Class cSQL

    Public Enum ServerType
        SQLServer = 0
        Database = 0
        MsSQL = 0
        MySQL = 0
        SQL = 0
        SQLSERVER_2005 = 0
        LocalNETWORK = 0
        SQLCe = 1
        Express = 1
        CompactDatabase = 1
        OLE = 2
    End Enum

    Public Enum SettingsSelector
        [Default] = 0
        Server = 0
        FromSettingsFile = 0
    End Enum

    Public Sub New()
    End Sub

    Public Sub New(ByVal Type As ServerType)
    End Sub

    Public Sub AutoConnect(Optional ByVal Selector As SettingsSelector = SettingsSelector.Default, Optional ByVal SettingsPath As String = "")
        Throw New NotImplementedException
    End Sub

    Public Sub ConnectToServer(ByVal Server As String, ByVal Catalog As String, ByVal Port As Object, ByVal Username As String, ByVal Password As String)
        Throw New NotImplementedException
    End Sub

    Public Sub CreateNewDatabase(ByVal FileName As String, ByVal Type As ServerType)
        Throw New NotImplementedException
    End Sub

    Public Sub CreateTable(ByVal Table As String, ByVal Fields As List(Of FieldValue), ByVal CharLength As Integer)
        Throw New NotImplementedException
    End Sub

    Public Function AlterTable(ByVal Table As String, ByVal Fields As List(Of FieldValue)) As String
        Throw New NotImplementedException
    End Function

    Public Sub DropTable(ByVal Table As String)
        Throw New NotImplementedException
    End Sub

    Public Function SelectData(ByVal Table As String, Optional ByVal Fields As List(Of String) = Nothing, Optional ByVal Where As String = "", Optional ByVal DistinctYN As Boolean = False) As cDataGrid
        Throw New NotImplementedException
    End Function

    Public Sub SelectDataObject(ByVal Table As String, ByVal Field As FieldValue, Optional ByVal Where As String = "")
        Throw New NotImplementedException
    End Sub

    Public Sub Insert(ByVal Table As String, ByVal Values As List(Of FieldValue))
        Throw New NotImplementedException
    End Sub

    Public Sub Update(ByVal Table As String, ByVal Values As List(Of FieldValue), ByVal Where As FieldValue)
        Throw New NotImplementedException
    End Sub

    Public Sub UpdateField(ByVal Table As String, ByVal Value As FieldValue, ByVal Where As FieldValue)
        Throw New NotImplementedException
    End Sub

    Public Sub Delete(ByVal Table As String)
        Throw New NotImplementedException
    End Sub

    Public Sub Delete(ByVal Table As String, ByVal ID As Integer)
        Throw New NotImplementedException
    End Sub

    Public Sub Delete(ByVal Table As String, ByVal Where As String)
        Throw New NotImplementedException
    End Sub

    Public Sub ExecuteCommand(ByVal Command As String)
        Throw New NotImplementedException
    End Sub

    Public Function GetLastID(ByVal Table As String) As Integer
        Throw New NotImplementedException
    End Function

    Public Function GetMaxField(ByVal Table As String, ByVal Field As String) As Integer
        Throw New NotImplementedException
    End Function

    Public Function GetFieldValueByTarget(ByVal Table As String, ByVal FieldToReturn As String, ByVal TargetField As String, ByVal TargetValue As Object, Optional ByVal AdditionalWhere As String = "") As Object
        Throw New NotImplementedException
    End Function

    Public Function IsTableEmpty(ByVal Table As String) As Boolean
        Throw New NotImplementedException
    End Function

End Class
