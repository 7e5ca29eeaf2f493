Imports System.Reflection

''' <summary>
''' What the tests do to the program's screens as a user would: read a control or field whatever
''' its access, raise a control's events, call a Private handler, and answer the message boxes a
''' step shows.
''' </summary>
Friend Module TestScreen

    Private Const AnyInstance As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>
    ''' A control, field or property of a screen, whatever its access.
    ''' </summary>
    Public Function Part(ByVal Owner As Object, ByVal Name As String) As Object
        Dim Prop As PropertyInfo = Owner.GetType.GetProperty(Name, AnyInstance)
        If Prop IsNot Nothing Then Return Prop.GetValue(Owner, Nothing)
        Return Owner.GetType.GetField(Name, AnyInstance).GetValue(Owner)
    End Function

    Public Function Part(Of T)(ByVal Owner As Object, ByVal Name As String) As T
        Return CType(Part(Owner, Name), T)
    End Function

    ''' <summary>
    ''' Raises a control's event through its On... method (OnLoad, OnCellClick, OnKeyUp...).
    ''' </summary>
    Public Sub Raise(ByVal Target As Control, ByVal OnEvent As String, ByVal Args As EventArgs)
        Target.GetType.GetMethod(OnEvent, AnyInstance).Invoke(Target, New Object() {Args})
    End Sub

    ''' <summary>
    ''' Raises the control's Click event, as a click does.
    ''' </summary>
    Public Sub Click(ByVal Ctl As Control)
        Raise(Ctl, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Raises the Click event of the named control or field of Owner.
    ''' </summary>
    Public Sub Click(ByVal Owner As Object, ByVal Name As String)
        Click(CType(Part(Owner, Name), Control))
    End Sub

    ''' <summary>
    ''' Calls a method of Target, whatever its access (a Private handler or step).
    ''' </summary>
    Public Function Invoke(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, AnyInstance).Invoke(Target, Args)
    End Function

    ''' <summary>
    ''' Runs Action while a timer answers "Oui"/"OK" to every message box it shows, and returns
    ''' each box's caption and text.
    ''' </summary>
    Public Function AnswerMessageBoxes(ByVal Action As Action) As List(Of String())
        Dim Shown As New List(Of String())
        Dim Tmr As New Timer
        Tmr.Interval = 50
        AddHandler Tmr.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If Box.GetType.Name = "MessageBoxForm" AndAlso Box.Visible Then
                                         Shown.Add(New String() {Box.Text, CStr(Part(Box, "msgbox_text"))})
                                         Box.DialogResult = DialogResult.Yes
                                     End If
                                 Next
                             End Sub
        Tmr.Start()
        Try
            Action()
        Finally
            Tmr.Dispose()
        End Try
        Return Shown
    End Function

End Module
