''' <summary>
''' An element of an HTML report page.
''' </summary>
Public MustInherit Class cHtmlElement

    Public Enum ObjAlignement
        Left = 0
        alLeft = 0
        Center = 1
        alCenter = 1
        Right = 2
        alRight = 2
    End Enum

    Public Enum ObjVerticalAlignement
        Middle = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Enum BorderStyle
        bsPlain = 0
        Solid = 0
        Inset = 1
    End Enum

    Public MustOverride Function GetHtmlTag() As String

End Class

Public Class cHtmlDocument

    Public Sub New(ByVal Title As String)
    End Sub

    Public Sub AddElement(ByVal Element As cHtmlElement)
        Throw New NotImplementedException
    End Sub

    Public ReadOnly Property DocumentText() As String
        Get
            Throw New NotImplementedException
        End Get
    End Property

End Class

Public Class cHtmlTable
    Inherits cHtmlElement

    Public Property BorderColor As Color
    Public Property BorderWidth As Integer
    Public Property TableWidth As Integer

    Public Sub AddRow(ByVal Row As cHtmlTableRow)
        Throw New NotImplementedException
    End Sub

    Public Overrides Function GetHtmlTag() As String
        Throw New NotImplementedException
    End Function

End Class

Public Class cHtmlTableRow
    Inherits cHtmlElement

    Public Property Height As Integer

    Public Sub AddColumn(ByVal Cell As cHtmlTableCell)
        Throw New NotImplementedException
    End Sub

    Public Sub AddEmptyColumn()
        Throw New NotImplementedException
    End Sub

    Public ReadOnly Property ColumnsCount() As Integer
        Get
            Throw New NotImplementedException
        End Get
    End Property

    Public Overrides Function GetHtmlTag() As String
        Throw New NotImplementedException
    End Function

End Class

Public Class cHtmlTableCell
    Inherits cHtmlElement

    Public Property BackGroundColor As Color
    Public Property BorderColor As Color
    Public Property BorderSize As Integer
    Public Property CellWidth As Integer
    Public Property Style As cHtmlElement.BorderStyle
    Public Property vAlign As cHtmlElement.ObjVerticalAlignement

    Public Sub New()
    End Sub

    Public Sub New(ByVal BorderColor As Color, ByVal BackGroundColor As Color, Optional ByVal BorderSize As Integer = 1, Optional ByVal Style As cHtmlElement.BorderStyle = cHtmlElement.BorderStyle.Solid)
    End Sub

    Public Sub New(ByVal Text As String, ByVal BorderColor As Color, ByVal BackGroundColor As Color, ByVal BorderSize As Integer, ByVal Style As cHtmlElement.BorderStyle)
    End Sub

    Public Sub AddElement(ByVal Element As cHtmlElement)
        Throw New NotImplementedException
    End Sub

    Public ReadOnly Property IsEmpty() As Boolean
        Get
            Throw New NotImplementedException
        End Get
    End Property

    Public Overrides Function GetHtmlTag() As String
        Throw New NotImplementedException
    End Function

End Class

Public Class cHtmlText
    Inherits cHtmlElement

    Public Sub New(ByVal Text As String)
    End Sub

    Public Sub New(ByVal Text As String, ByVal Font As Font, ByVal Alignement As cHtmlElement.ObjAlignement)
    End Sub

    Public Overrides Function GetHtmlTag() As String
        Throw New NotImplementedException
    End Function

End Class

Public Class cHtmlLine
    Inherits cHtmlElement

    Public Sub New(ByVal Alignement As cHtmlElement.ObjAlignement, ByVal Width As Integer)
    End Sub

    Public Overrides Function GetHtmlTag() As String
        Throw New NotImplementedException
    End Function

End Class
