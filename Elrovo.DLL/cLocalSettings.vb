''' <summary>
''' The local connection settings, kept in settings.ini in the program's folder.
''' </summary>
Public Class cLocalSettings

    ''' <summary>
    ''' Saved as its number and read back through Enum.Parse, which accepts either "2" or
    ''' "Terminal".
    ''' </summary>
    Public Enum ApplicationType
        Undefined = 0
        Manager = 1
        Terminal = 2
        Client = 3
    End Enum

    ''' <summary>
    ''' Strings stay Nothing and enumerations stay 0 until set or loaded.
    ''' </summary>
    Private mDatabaseServerType As cSQL.ServerType
    Private mSQLDatabaseSource As String
    Private mSQLCatalog As String
    Private mSQLUsername As String
    Private mSQLPassword As String
    Private mSQLCEFilename As String
    Private mSQLCEPassword As String
    Private mOLEFilename As String
    Private mOLEUsername As String
    Private mOLEPassword As String
    Private mAppType As ApplicationType
    Private mSettingsFolder As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal SettingsFolder As String)
        mSettingsFolder = SettingsFolder
    End Sub

    ''' <summary>
    ''' Reads the Name=Value lines of settings.ini into the properties of those names. Without the
    ''' file every property stays empty.
    ''' </summary>
    Public Sub LoadSettings()
        ' Returns early with every current value untouched, including any set before the call.
        If Not IO.File.Exists(SettingsFile) Then Exit Sub

        For Each lLine As String In IO.File.ReadAllLines(SettingsFile)
            ' Lines without "=", or starting with it, are skipped. Only the first "=" splits the
            ' line, so "SQLPassword=a=b" gives "a=b", and "SQLCatalog = Main" sets SQLCatalog to
            ' "Main".
            Dim lPosition As Integer = lLine.IndexOf("="c)
            If lPosition > 0 Then
                ' The lookup is by exact, case-sensitive public name; lines naming no property are
                ' ignored.
                Dim oProperty As Reflection.PropertyInfo = Me.GetType.GetProperty(lLine.Substring(0, lPosition).Trim)
                Dim lValue As String = lLine.Substring(lPosition + 1).Trim
                If oProperty IsNot Nothing Then
                    If oProperty.PropertyType.IsEnum Then
                        ' A text that names no member makes Enum.Parse throw, and the lines after
                        ' it are not read.
                        oProperty.SetValue(Me, [Enum].Parse(oProperty.PropertyType, lValue), Nothing)
                    Else
                        ' Every non-enumeration property here is a String, which is why the raw
                        ' text can be assigned directly.
                        oProperty.SetValue(Me, lValue, Nothing)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes every property as a Name=Value line (the enumerations as numbers).
    ''' </summary>
    Public Sub SaveSettings()
        Dim lLines As New List(Of String)

        ' Writes every public instance property, including any added later; reflection does not
        ' guarantee their order.
        For Each oProperty As Reflection.PropertyInfo In Me.GetType.GetProperties
            If oProperty.PropertyType.IsEnum Then
                ' Terminal is written as "AppType=2".
                lLines.Add(oProperty.Name & "=" & CInt(oProperty.GetValue(Me, Nothing)).ToString)
            Else
                ' Concatenating Nothing gives "", so an unset property is written as "Name=" and
                ' reads back as "", not Nothing.
                lLines.Add(oProperty.Name & "=" & oProperty.GetValue(Me, Nothing))
            End If
        Next
        ' Replaces the whole file.
        IO.File.WriteAllLines(SettingsFile, lLines.ToArray)
    End Sub

    ''' <summary>
    ''' The callers pass the program's folder built from its CodeBase: "C:\...\" on Windows,
    ''' "file:/.../bin/...\" under Mono. Without a folder, the folder of this library,
    ''' which lies beside the program.
    ''' </summary>
    Private Function SettingsFile() As String
        Dim lFolder As String = mSettingsFolder

        ' Nothing compares equal to "" in VB, so both an unset folder and an empty one fall back
        ' to the library's folder.
        If lFolder = "" Then lFolder = IO.Path.GetDirectoryName(GetType(cLocalSettings).Assembly.Location)
        ' "file:/opt/app/bin\" becomes "/opt/app/bin\".
        If lFolder.StartsWith("file:") Then lFolder = lFolder.Substring(5)
        ' Where the separator is "/", backslashes are converted, so "/opt/app/bin\" becomes
        ' "/opt/app/bin/" and Combine does not treat "bin\settings.ini" as a file name.
        If IO.Path.DirectorySeparatorChar = "/"c Then lFolder = Replace(lFolder, "\", "/")

        Return IO.Path.Combine(lFolder, "settings.ini")
    End Function

    Public Property DatabaseServerType() As cSQL.ServerType
        Get
            Return mDatabaseServerType
        End Get
        Set(ByVal value As cSQL.ServerType)
            mDatabaseServerType = value
        End Set
    End Property

    Public Property SQLDatabaseSource() As String
        Get
            Return mSQLDatabaseSource
        End Get
        Set(ByVal value As String)
            mSQLDatabaseSource = value
        End Set
    End Property

    Public Property SQLCatalog() As String
        Get
            Return mSQLCatalog
        End Get
        Set(ByVal value As String)
            mSQLCatalog = value
        End Set
    End Property

    Public Property SQLUsername() As String
        Get
            Return mSQLUsername
        End Get
        Set(ByVal value As String)
            mSQLUsername = value
        End Set
    End Property

    Public Property SQLPassword() As String
        Get
            Return mSQLPassword
        End Get
        Set(ByVal value As String)
            mSQLPassword = value
        End Set
    End Property

    Public Property SQLCEFilename() As String
        Get
            Return mSQLCEFilename
        End Get
        Set(ByVal value As String)
            mSQLCEFilename = value
        End Set
    End Property

    Public Property SQLCEPassword() As String
        Get
            Return mSQLCEPassword
        End Get
        Set(ByVal value As String)
            mSQLCEPassword = value
        End Set
    End Property

    Public Property OLEFilename() As String
        Get
            Return mOLEFilename
        End Get
        Set(ByVal value As String)
            mOLEFilename = value
        End Set
    End Property

    Public Property OLEUsername() As String
        Get
            Return mOLEUsername
        End Get
        Set(ByVal value As String)
            mOLEUsername = value
        End Set
    End Property

    Public Property OLEPassword() As String
        Get
            Return mOLEPassword
        End Get
        Set(ByVal value As String)
            mOLEPassword = value
        End Set
    End Property

    Public Property AppType() As ApplicationType
        Get
            Return mAppType
        End Get
        Set(ByVal value As ApplicationType)
            mAppType = value
        End Set
    End Property

End Class
