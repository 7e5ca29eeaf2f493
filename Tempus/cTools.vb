' Helpers for a Windows Forms UI: drawing text, pumping messages while a browser loads, reading
' properties by reflection and mapping their types to FieldValue.FieldTYPEOF, clearing input
' controls, scaling bitmaps, and doing arithmetic and formatting on time spans counted in hours.
' The class holds no state, so the methods can be called in any order. FitImage relies on
' ResizeImage to do its scaling. The time methods fold whole days into the hour count, so spans
' longer than a day show as totals such as 26 hours.
Imports Elrovo.DLL
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Tempus.bizTempus
Imports System.Windows.Forms
Imports Tempus.Extensions

Public Class cTools

    Public Sub DrawText(ByVal e As PaintEventArgs, ByVal Text As String, ByVal X As Single, ByVal Y As Single, _
                        ByVal Fontname As String, ByVal FontSize As Integer, ByVal Fontbrush As Brush, _
                        ByVal FontStyle As FontStyle)
        Dim Xpos As Integer = 2
        Dim txt As String = Text
        Dim iTextWidth As Integer
        ' The font is created for this one call and disposed after drawing; the brush stays owned
        ' by the caller.
        Dim Fnt As New Font(Fontname, FontSize, FontStyle)
        Dim TextSize As New SizeF
        TextSize = e.Graphics.MeasureString(txt, Fnt)
        e.Graphics.DrawString(txt, Fnt, Fontbrush, New PointF(X, Y))
        Fnt.Dispose()
    End Sub

    ''' <summary>
    ''' DocumentText loads asynchronously: messages are pumped until the browser has loaded the
    ''' page, at most 5 seconds, since a browser without an engine never completes.
    ''' </summary>
    Public Sub WaitForDocument(ByVal Browser As WebBrowser)
        Dim uUntil As Date = Now.AddSeconds(5)
        ' Now is the wall clock, so the 5-second limit is measured in real time. DoEvents can run
        ' other UI handlers while this loop waits.
        Do While Browser.ReadyState <> WebBrowserReadyState.Complete AndAlso Now < uUntil
            Application.DoEvents()
        Loop
    End Sub

    Public Function GetValueOfProperty(ByVal obj As Object, ByVal propertyName As String, Optional ByVal defaultValue As Object = Nothing) As Object
        ' A null obj, an ambiguous name, an indexed property or a getter that throws all end in
        ' the Catch, so defaultValue comes back instead of an error.
        Try
            Dim propertyInfo As Reflection.PropertyInfo = obj.GetType().GetProperty(propertyName)
            If propertyInfo IsNot Nothing Then
                Return propertyInfo.GetValue(obj, Nothing)
            End If
        Catch
        End Try
        Return defaultValue
    End Function

    Public Function GetValueTypeOf(ByVal PropertyType As System.Reflection.PropertyInfo) As FieldValue.FieldTYPEOF
        ' Types are matched by full name, and VB Integer reports itself as System.Int32. Double
        ' and any unlisted type, nullable types included, map to Text.
        If PropertyType.PropertyType.ToString = "System.String" Then
            Return FieldValue.FieldTYPEOF.Text
        ElseIf PropertyType.PropertyType.ToString = "System.DateTime" Then
            Return FieldValue.FieldTYPEOF.DateDBnull
        ElseIf PropertyType.PropertyType.ToString = "System.Integer" Then
            Return FieldValue.FieldTYPEOF.BigInt
        ElseIf PropertyType.PropertyType.ToString = "System.Boolean" Then
            Return FieldValue.FieldTYPEOF.BooleanInt16
        ElseIf PropertyType.PropertyType.ToString = "System.Double" Then
            Return FieldValue.FieldTYPEOF.Text
        ElseIf PropertyType.PropertyType.ToString = "System.Int32" Then
            Return FieldValue.FieldTYPEOF.BigInt
        ElseIf PropertyType.PropertyType.ToString = "System.Drawing.Image" Then
            Return FieldValue.FieldTYPEOF.OleImage
        Else
            Return FieldValue.FieldTYPEOF.Text
        End If
    End Function

    Public Sub ClearControlContent(ByRef Container As Control)
        Dim Ctrl As Object
        ' Only the container's direct children are visited, so controls nested inside panels or
        ' group boxes keep their content.
        For Each Ctrl In Container.Controls
            If TypeOf Ctrl Is TextBox Then
                Ctrl.text = ""
            End If
            If TypeOf Ctrl Is CheckBox Then
                Ctrl.checked = False
            End If
            If TypeOf Ctrl Is RadioButton Then
                Ctrl.checked = False
            End If

            If TypeOf Ctrl Is DateTimePicker Then
                Ctrl.value = Now
            End If
        Next
    End Sub

    Public Function ResizeImage(ByVal OriginalImage As Bitmap, ByVal NewWidth As Integer, ByVal NewHeight As Integer, _
            Optional ByVal Antialias As Boolean = True) As Bitmap
        'If the new height or width <= 0 jsut presume the keeping the aspect ratio.
        If NewHeight <= 0 Then
            NewHeight = (OriginalImage.Height * NewWidth) / OriginalImage.Width
        End If
        If NewWidth <= 0 Then
            NewWidth = (OriginalImage.Width * NewHeight) / OriginalImage.Height
        End If
        Dim ResizedImage As New Bitmap(OriginalImage, NewWidth, NewHeight)
        Return ResizedImage
    End Function

    ''' <summary>
    ''' Exceeding a bound scales the image down to that bound with the aspect kept. A bound of
    ''' zero or less is not checked.
    ''' </summary>
    Public Function FitImage(ByVal OriginalImage As Bitmap, ByVal MaxWidth As Integer, ByVal MaxHeight As Integer) As Bitmap

        ' Width is fitted first and height is then checked on the already scaled image. For
        ' example, 1000x800 with limits 500x300 becomes 500x400 and then 375x300. If neither bound
        ' is exceeded, the same instance is returned.
        If OriginalImage.Size.Width > MaxWidth And MaxWidth > 0 Then
            OriginalImage = ResizeImage(OriginalImage, MaxWidth, 0, True)
        End If

        If OriginalImage.Size.Height > MaxHeight And MaxHeight > 0 Then
            OriginalImage = ResizeImage(OriginalImage, 0, MaxHeight, True)
        End If

        Return OriginalImage
    End Function

#Region "Operazioni sulle date e le ore"
    Public Sub AddTime(ByRef TSpan As TimeSpan, ByVal TSpanToAdd As TimeSpan)

        ' Each span is rebuilt from hours, minutes and seconds, so milliseconds are dropped. For
        ' example, 1.02:30 plus 0:45 gives 27:15, which is stored back through ByRef as 1.03:15.
        Dim t1 As New TimeSpan(TSpan.Days * 24 + TSpan.Hours, TSpan.Minutes, TSpan.Seconds)
        Dim t2 As New TimeSpan(TSpanToAdd.Days * 24 + TSpanToAdd.Hours, TSpanToAdd.Minutes, TSpanToAdd.Seconds)

        Dim t3 As TimeSpan = t1.Add(t2)
        TSpan = t3

    End Sub

    Public Function ConvTimeToLong(ByVal Tspan As TimeSpan) As Double
        Dim h As Integer = (Tspan.Days * 24 + Tspan.Hours)
        Dim m As Integer = Tspan.Minutes
        ' m*100/6000 equals m/60, so 26 hours and 30 minutes gives 26.5. Seconds are ignored.
        Return Math.Round(h + m * 100 / 6000, 2)
    End Function

    Public Function ConvTimeToString(ByVal Tspan As TimeSpan) As String
        Dim h As Integer = (Tspan.Days * 24 + Tspan.Hours)
        Dim m As Integer = Tspan.Minutes
        ' Minutes are zero-padded, so 26 hours and 5 minutes gives "26:05".
        Return h & ":" & m.ToString.Replace(" ", "").PadLeft(2, "0")
    End Function

    Public Function TimeInDoubleToString(ByVal tspan As TimeSpan) As String
        ' Minutes become hundredths of an hour rounded by CInt, so 2h45m gives "2,75" and 5
        ' minutes gives "08".
        Return ((tspan.Days * 24) + tspan.Hours.ToString) & "," & CInt(tspan.Minutes * 100 / 60).ToString.PadLeft(2, "0")
    End Function
#End Region

#Region "Tree Menu ImageList"

    Public Function GetImageList() As ImageList
        Dim iml As New ImageList()
        ' Images are indexed by insertion order, from 0 for the first through 8 for the last, so
        ' ImageIndex values depend on this sequence.
        iml.Images.Add(My.Resources.ResShared.CustomerIcon16Act)
        iml.Images.Add(My.Resources.ResShared.EmployeeMan16)
        iml.Images.Add(My.Resources.ResShared.iconCorrection)
        iml.Images.Add(My.Resources.ResShared.IconHelp)
        iml.Images.Add(My.Resources.ResShared.IconManualTime)
        iml.Images.Add(My.Resources.ResShared.IconProgress)
        iml.Images.Add(My.Resources.ResShared.IconSchedule)
        iml.Images.Add(My.Resources.ResShared.IconTimebank)
        iml.Images.Add(My.Resources.ResShared.ProjectIcon16ActInProd)
        Return iml

    End Function

#End Region

End Class
