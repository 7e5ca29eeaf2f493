' Keeps an employee's bank of hours as a ledger of rows in the cTransaction table, where each row
' carries the running balance after its own change. GetBalance reads the balance from the newest
' row. AddTime and SubTime compute a new balance from it and write a row through AddTransaction.
' CalculTimeBank splits a punch list into 7-day weeks and passes each week's total to
' ValidateTimeBankWeek. That method banks hours above the employee's weekly maximum or withdraws
' hours to cover a shortfall. When mSimulation is set, the balance is read once and then changed
' only in memory, so no rows are written.
Imports Elrovo.DLL

Public Class cTimeBank
    Private mEmployeeID As Integer
    Private mSpanFrom As Date
    Private mSpanTo As Date
    Private mListTransaction As New List(Of cTransaction)
    Private mTool As New cTools
    ''' <summary>
    ''' When True, AddTime and SubTime change only mSimulBalance instead of writing rows;
    ''' CalculTimeBank sets this to the opposite of its UpdateAuto argument.
    ''' </summary>
    Private mSimulation As Boolean = False
    ''' <summary>
    ''' Simulated balance, seeded from the stored balance by the first GetBalance call in
    ''' simulation; mIsBalanceTaken records that this seeding has happened, so later calls reuse the
    ''' in-memory value.
    ''' </summary>
    Private mSimulBalance As Timespan
    Private mIsBalanceTaken As Boolean

    Property EmployeeID As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property

    Property SpanFrom As Date
        Get
            Return mSpanFrom
        End Get
        Set(ByVal value As Date)
            mSpanFrom = value
        End Set
    End Property

    Property SpanTo As Date
        Get
            Return mSpanTo
        End Get
        Set(ByVal value As Date)
            mSpanTo = value
        End Set
    End Property

    Property ListTransaction As List(Of cTransaction)
        Get
            Return mListTransaction
        End Get
        Set(ByVal value As List(Of cTransaction))
            mListTransaction = value
        End Set
    End Property

    Function GetTransaction(ID As Integer) As cTransaction
        'Une transaction seulement
        Dim oSQL As New cSQL(cSQL.ServerType.MsSQL)
        oSQL.AutoConnect()
        Dim oListFieldSourceName As New List(Of String)
        Dim oDataGrid As New cDataGrid
        Dim oTransaction As New cTransaction

        oListFieldSourceName.Add("ID")
        oListFieldSourceName.Add("EmployeeID")
        oListFieldSourceName.Add("DateWritten")
        oListFieldSourceName.Add("Details")
        oListFieldSourceName.Add("TimeAdd")
        oListFieldSourceName.Add("TimeWithdrawn")
        oListFieldSourceName.Add("TimeBalance")

        Try
            ' If no row matches, the returned transaction keeps its default values. The time
            ' columns hold the TimeSpan text written by AddTransaction and are parsed back here.
            oDataGrid = oSQL.SelectData("cTransaction", oListFieldSourceName, "Where ID=" & ID.ToString, DistinctYN:=False)
            For Each oRow In oDataGrid.GridOfData
                oTransaction.ID = oRow.GetData("ID").Value
                oTransaction.EmployeeID = oRow.GetData("EmployeeID").Value
                oTransaction.DateWritten = oRow.GetData("DateWritten").Value
                oTransaction.Details = oRow.GetData("Details").Value
                oTransaction.TimeAdd = Timespan.Parse(oRow.GetData("TimeAdd").Value)
                oTransaction.TimeWithDrawn = Timespan.Parse(oRow.GetData("TimeWithDrawn").Value)
                oTransaction.TimeBalance = Timespan.Parse(oRow.GetData("TimeBalance").Value)
            Next

        Catch ex As Exception
            Throw
        End Try

        Return oTransaction
    End Function

    Function GetTimeBank(EmployeeID As Integer, DateFrom As Date, DateTo As Date) As List(Of cTransaction)
        mSpanFrom = DateFrom
        mSpanTo = DateTo
        mEmployeeID = EmployeeID

        Dim oListTransaction As New List(Of cTransaction)
        Dim oSQL As New cSQL(cSQL.ServerType.MsSQL)
        oSQL.AutoConnect()
        Dim oListFieldSourceName As New List(Of String)
        Dim oDataGrid As New cDataGrid
        Dim oTransaction As cTransaction

        oListFieldSourceName.Add("ID")
        oListFieldSourceName.Add("EmployeeID")
        oListFieldSourceName.Add("DateWritten")
        oListFieldSourceName.Add("Details")
        oListFieldSourceName.Add("TimeAdd")
        oListFieldSourceName.Add("TimeWithDrawn")
        oListFieldSourceName.Add("TimeBalance")

        Try
            ' Both bounds are dates with no time part, written as yyyy-MM-dd and read with style
            ' 120. The upper bound is midnight after DateTo, so the whole last day is included.
            Dim oDayAfter As Date = mSpanTo.AddDays(1)
            oDataGrid = oSQL.SelectData("cTransaction", oListFieldSourceName, "Where EmployeeID=" & mEmployeeID.ToString & " and DateWritten>=CONVERT(DATETIME, '" & mSpanFrom.Year & "-" & mSpanFrom.Month.ToString.PadLeft(2, "0") & "-" & mSpanFrom.Day.ToString.PadLeft(2, "0") & "' , 120) and DateWritten<CONVERT(DATETIME, '" & oDayAfter.Year & "-" & oDayAfter.Month.ToString.PadLeft(2, "0") & "-" & oDayAfter.Day.ToString.PadLeft(2, "0") & "' , 120)", DistinctYN:=False)
            ' The member list is cleared and refilled with the same objects as the returned list,
            ' so ListTransaction reflects only the latest query.
            mListTransaction.Clear()
            For Each oRow In oDataGrid.GridOfData
                oTransaction = New cTransaction
                oTransaction.ID = oRow.GetData("ID").Value
                oTransaction.EmployeeID = oRow.GetData("EmployeeID").Value
                oTransaction.DateWritten = oRow.GetData("DateWritten").Value
                oTransaction.Details = oRow.GetData("Details").Value
                oTransaction.TimeAdd = Timespan.Parse(oRow.GetData("TimeAdd").Value)
                oTransaction.TimeWithDrawn = Timespan.Parse(oRow.GetData("TimeWithDrawn").Value)
                oTransaction.TimeBalance = Timespan.Parse(oRow.GetData("TimeBalance").Value)
                oListTransaction.Add(oTransaction)
                Me.mListTransaction.Add(oTransaction)
            Next


        Catch ex As Exception
            Throw
        End Try

        Return oListTransaction
    End Function

    Sub AddTransaction(Transaction As cTransaction)
        ' Ajoute une transcation
        Dim oSQL As New cSQL(cSQL.ServerType.MsSQL)
        oSQL.AutoConnect()

        Dim oListFieldValue As New List(Of FieldValue)
        oListFieldValue.Add(New FieldValue("EmployeeID", FieldValue.FieldTYPEOF.IntegerType, Transaction.EmployeeID))
        oListFieldValue.Add(New FieldValue("DateWritten", FieldValue.FieldTYPEOF.DateTimeType, Transaction.DateWritten))
        oListFieldValue.Add(New FieldValue("Details", FieldValue.FieldTYPEOF.StringType, Transaction.Details))
        ' Time values are stored as TimeSpan.ToString text, for example 1.03:05:00 for 27 hours 5
        ' minutes, which the readers turn back into TimeSpan with TimeSpan.Parse.
        oListFieldValue.Add(New FieldValue("TimeAdd", FieldValue.FieldTYPEOF.StringType, Transaction.TimeAdd.ToString))
        oListFieldValue.Add(New FieldValue("TimeWithdrawn", FieldValue.FieldTYPEOF.StringType, Transaction.TimeWithDrawn.ToString))
        oListFieldValue.Add(New FieldValue("TimeBalance", FieldValue.FieldTYPEOF.StringType, Transaction.TimeBalance.ToString))
        Dim oWhere As New FieldValue("ID", FieldValue.FieldTYPEOF.IntegerType, Transaction.ID)

        Try
            ' ID -1 marks a transaction not yet stored, so it is inserted; oWhere is used only
            ' when an existing row with that ID is updated.
            If Transaction.ID = -1 Then
                oSQL.Insert("cTransaction", oListFieldValue)
            Else
                oSQL.Update("cTransaction", oListFieldValue, oWhere)
            End If


        Catch ex As Exception
            Throw
        End Try
    End Sub

    Function GetBalance(EmployeeID As Integer) As Timespan
        ' Retourne le balance de la banque d'heure de L'employé à la période en question
        Dim oSQL As New cSQL(cSQL.ServerType.MsSQL)
        oSQL.AutoConnect()
        Dim oFieldValue As New FieldValue

        Try
            oFieldValue.Field = "TimeBalance"
            ' In simulation the stored balance is read only on the first call; after that,
            ' mSimulBalance stands in for it as AddTime and SubTime move it.
            If mSimulation = True Then
                If mIsBalanceTaken = False Then
                    'Récupère le solde réel de la banque d'heure
                    oSQL.SelectDataObject("cTransaction", oFieldValue, "Where EmployeeID=" & EmployeeID.ToString & " ORDER BY ID DESC")
                    mIsBalanceTaken = True
                    If oFieldValue.Value IsNot Nothing Then mSimulBalance = Timespan.Parse(oFieldValue.Value)
                End If
                oFieldValue.Value = mSimulBalance
            Else
                ' The balance is the TimeBalance text of the employee's row with the highest ID,
                ' since every row carries the balance after its own change.
                oSQL.SelectDataObject("cTransaction", oFieldValue, "Where EmployeeID=" & EmployeeID.ToString & " ORDER BY ID DESC")
            End If

            ' An employee with no rows has a zero balance.
            If oFieldValue.Value Is Nothing Then
                Return New Timespan(0, 0, 0)
            End If

            ' Only the stored value is text that needs parsing; in simulation Value already holds
            ' a TimeSpan.
            If mSimulation = False Then
                Return Timespan.Parse(oFieldValue.Value)
            Else
                Return oFieldValue.Value
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    Sub AddTime(EmployeeID As Integer, TimeToAdd As Timespan, Optional Details As String = "")
        ' Ajoute du temps à la banque d'heure de l'employé en question
        Dim oBalance As Timespan
        Dim oTransaction As New cTransaction

        Try
            oBalance = GetBalance(EmployeeID)
            ' Example: a balance of 3:00 plus 2:30 gives 5:30, written as a new row with TimeAdd
            ' 2:30, TimeWithDrawn left at zero and TimeBalance 5:30.
            oBalance = oBalance.Add(TimeToAdd)

            If mSimulation = True Then
                mSimulBalance = oBalance
            Else
                oTransaction.ID = -1
                oTransaction.DateWritten = Now
                oTransaction.EmployeeID = EmployeeID
                oTransaction.TimeAdd = TimeToAdd
                oTransaction.Details = Details
                oTransaction.TimeBalance = oBalance
                AddTransaction(oTransaction)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Sub SubTime(EmployeeID As Integer, TimeToSub As Timespan, Optional Details As String = "")
        ' Retire du temps à la banque d'heure de l'employé en question
        Dim oBalance As Timespan
        Dim oTransaction As New cTransaction

        Try
            oBalance = GetBalance(EmployeeID)
            ' The result may be negative, for example 2:00 minus 3:00 gives -1:00;
            ' ValidateTimeBankWeek limits its withdrawals to the current balance before calling
            ' this.
            oBalance = oBalance.Subtract(TimeToSub)

            If mSimulation = True Then
                mSimulBalance = oBalance
            Else
                oTransaction.ID = -1
                oTransaction.DateWritten = Now
                oTransaction.EmployeeID = EmployeeID
                oTransaction.TimeWithDrawn = TimeToSub
                oTransaction.TimeBalance = oBalance
                oTransaction.Details = Details
                AddTransaction(oTransaction)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Sub CalculTimeBank(uEmployee As cEmployee, ListPunch As List(Of cPunch), uStart As Date, uEnd As Date, ByRef AddToTimeBank As Timespan, ByRef Msg As String, UpdateAuto As Boolean)
        ' On vérifie si c'est une multiple de 7 jours
        Dim oDayDiff As TimeSpan
        oDayDiff = uEnd - uStart
        Dim Days As Integer
        ' Days counts both ends, so Monday to the following Sunday is a difference of 6 days and
        ' gives Days of 7.
        Days = oDayDiff.Days + 1
        Dim oListTimeWorked As New List(Of TimeSpan)
        Dim oPunch As New cPunch

        Dim oSumTotal As New TimeSpan(0, 0, 0)
        Dim oAddSubTrack As New TimeSpan(0, 0, 0)
        Dim oHourWeek As TimeSpan
        Dim oWeekStart As New Date
        Dim oWeekEnd As Date
        ' UpdateAuto True writes transactions; False runs in simulation, so balance changes stay
        ' in memory.
        mSimulation = Not UpdateAuto

        ' A period that is not made of whole weeks throws only in simulation; with UpdateAuto set
        ' it does nothing, and AddToTimeBank is left as the caller passed it.
        If Days Mod 7 <> 0 Then
            ' Erreur le période choisi n'est pas modulo de 7 jour de point de vu période
            If Not UpdateAuto Then
                Throw New Exception("Pour traiter la banque d'heure vous devez sélectionner une période à l'echelle de 'Semaine (s)'")
            End If
        Else
            oWeekStart = uStart
            ' Example: over 14 days, the week-one punches totalling 45:00 are validated when the
            ' first week-two punch arrives; that punch's time then starts the week-two total.
            For Each oPunch In ListPunch
                ' A week is closed when a punch starts on or after the seventh day from
                ' oWeekStart, or at the last punch in the list.
                If oPunch.TimeIN.Date >= oWeekStart.Date.AddDays(7) Or ListPunch.IndexOf(oPunch) = ListPunch.Count - 1 Then
                    ' The last punch is added before its week is validated, and the guard further
                    ' down keeps it from being counted twice.
                    If ListPunch.IndexOf(oPunch) = ListPunch.Count - 1 Then
                        mTool.AddTime(oHourWeek, oPunch.TimeWorked)
                    End If

                    ' Validation de la semaine écoulée
                    oAddSubTrack = New TimeSpan(0, 0, 0)
                    ' oAddSubTrack is reset before each call because ValidateTimeBankWeek
                    ' subtracts withdrawals from it; the week number of oWeekStart only labels the
                    ' transaction details.
                    ValidateTimeBankWeek(oHourWeek, uEmployee, DatePart(DateInterval.WeekOfYear, oWeekStart, , FirstWeekOfYear.System), oAddSubTrack, UpdateAuto)
                    oSumTotal += oAddSubTrack

                    oWeekStart = oWeekStart.Date.AddDays(7)
                    oHourWeek = New TimeSpan(0, 0, 0)

                End If

                ' Addition des punchs pour chaque semaine 
                If ListPunch.IndexOf(oPunch) <> ListPunch.Count - 1 Then
                    mTool.AddTime(oHourWeek, oPunch.TimeWorked)
                End If

            Next

            ' The total is the hours banked minus the hours withdrawn, across all weeks.
            AddToTimeBank = oSumTotal
        End If

    End Sub

    ''' <summary>
    ''' Acts only for employees with BankWeekYN set and a BankWeekMax of at least 10 hours. Hours
    ''' above the maximum are banked and returned in TimeAdded. For hours below the maximum, the
    ''' shortfall is withdrawn and subtracted from TimeAdded.
    ''' </summary>
    Private Sub ValidateTimeBankWeek(uTimeWorked As Timespan, uEmployee As cEmployee, PayWeekNumber As Integer, ByRef TimeAdded As Timespan, UpdateAuto As Boolean)
        Dim oExcess As New TimeSpan(0, 0, 0)
        Dim oSubTime As New TimeSpan(0, 0, 0)
        Dim oBalance As New TimeSpan(0, 0, 0)
        ' consolidation de la banque d'heure 
        If uEmployee.BankWeekYN = True And uEmployee.BankWeekMax >= 10 Then
            ' Worked time is compared in whole hours, Days*24+Hours, so minutes are ignored in
            ' this test. With a maximum of 40, 43:30 worked banks 3:30. 40:45 worked falls to the
            ' other branch, where the shortfall is -0:45 and nothing happens.
            If uEmployee.BankWeekMax < (uTimeWorked.Days * 24 + uTimeWorked.Hours) Then
                oBalance = New TimeSpan(uEmployee.BankWeekMax, 0, 0)
                oExcess = uTimeWorked.Subtract(oBalance)
                AddTime(uEmployee.ID, oExcess, "* Excédent /Paie#" & PayWeekNumber.ToString)
                TimeAdded = oExcess
            Else
                oBalance = New TimeSpan(uEmployee.BankWeekMax, 0, 0)
                oSubTime = oBalance.Subtract(uTimeWorked)

                oBalance = GetBalance(uEmployee.ID)
                ' A shortfall is withdrawn only up to the current balance: with a maximum of 40,
                ' 36:00 worked and a balance of 2:30, 2:30 is withdrawn and TimeAdded becomes
                ' -2:30.
                If oBalance < oSubTime Then
                    oSubTime = oBalance
                End If

                If oSubTime > New TimeSpan(0, 0, 0) Then
                    SubTime(uEmployee.ID, oSubTime, "* Consolidation /Paie#" & PayWeekNumber.ToString)
                    TimeAdded = TimeAdded.Subtract(oSubTime)
                End If

            End If

        End If
    End Sub

    Function Timespan_ToString(uTimeSpan As TimeSpan) As String
        ' Hours are totalled across days instead of shown as a day count, so 1 day 3 hours 5
        ' minutes 7 seconds gives 27:05:07.
        Return (uTimeSpan.Days * 24 + uTimeSpan.Hours).ToString & ":" & uTimeSpan.Minutes.ToString.PadLeft(2, "0") & ":" & uTimeSpan.Seconds.ToString.PadLeft(2, "0")
    End Function

    Function String_ToTimespan(uTimeString As String) As TimeSpan
        Dim oTimeString As String = uTimeString
        Dim oArray() As String

        ' One, two or three colon-separated parts are read as hours, hours:minutes or
        ' hours:minutes:seconds; more parts give zero, and a non-numeric part makes CInt throw.
        ' 27:05:07 comes back as 1.03:05:07, matching Timespan_ToString.
        oArray = oTimeString.Split(":")

        Select Case oArray.Length - 1
            Case 0
                Return New TimeSpan(CInt(oArray(0)), 0, 0)
            Case 1
                Return New TimeSpan(CInt(oArray(0)), CInt(oArray(1)), 0)
            Case 2
                Return New TimeSpan(CInt(oArray(0)), CInt(oArray(1)), CInt(oArray(2)))
            Case Else
                Return New TimeSpan(0, 0, 0)
        End Select

    End Function

End Class
