Imports Elrovo.Framework.Data
Imports Elrovo
Imports Elrovo.DLL
Imports System.Xml.Serialization
Imports Elrovo.Framework
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class usrSettings
    Inherits System.Windows.Forms.UserControl

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'business settings attributes
    ''' <summary>
    ''' Integer fields start at 0 and Boolean fields at False, so the current-level values read 0
    ''' and mInsertNew reads False until code sets them.
    ''' </summary>
    Private mCurrentLevelID As Integer
    Private mCurrentLevel As Integer

    'for business settings
    Private mIFnoTag As Integer
    Private mIFtag As Integer
    ''' <summary>
    ''' mLocked starts False.
    ''' </summary>
    Private mLocked As Boolean
    Private mRefForm As Form

    'user attributes
    Private mUserConnected As cUser

    'events
    Public Event UpdateSettings As UpdateSettingsEventHandler

    'terminals attributes
    ''' <summary>
    ''' mTerminal stays Nothing until assigned, and mTerminalLocked starts False.
    ''' </summary>
    Private mTerminal As cTerminal
    Private mTerminalLocked As Boolean

    'local setting attributes
    ''' <summary>
    ''' mHolidayList stays Nothing until it is created.
    ''' </summary>
    Dim mHolidayList As List(Of cHoliday)

    Private mPasswordSQL As String
    Private mPasswordCE As String
End Class
