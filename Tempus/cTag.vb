''' <summary>
''' Holds one tag record as plain integer fields: identifiers for the tag, its master project and
''' its employee, two coordinate pairs, a tag value and a flag. Every property reads and writes its
''' backing field directly with no validation, so any integer is accepted, including zero and
''' negatives. The two constructors differ only in whether the owning employee and master project
''' are filled in.
''' </summary>
Public Class cTag
    Private m_ID As Integer
    Private m_MasterProjectID As Integer
    Private m_EmployeeID As Integer
    Private m_X As Integer
    Private m_Y As Integer
    Private m_X2 As Integer
    Private m_Y2 As Integer
    Private m_Tag As Integer
    ''' <summary>
    ''' Neither constructor sets Flag, so it stays 0 until it is assigned through the Flag property.
    ''' </summary>
    Private m_Flag As Integer

    Public Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property

    Public Property MasterProjectID() As Integer
        Get
            Return m_MasterProjectID
        End Get
        Set(ByVal value As Integer)
            m_MasterProjectID = value
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return m_EmployeeID
        End Get
        Set(ByVal value As Integer)
            m_EmployeeID = value
        End Set
    End Property

    Public Property X() As Integer
        Get
            Return m_X
        End Get
        Set(ByVal value As Integer)
            m_X = value
        End Set
    End Property

    Public Property Y() As Integer
        Get
            Return m_Y
        End Get
        Set(ByVal value As Integer)
            m_Y = value
        End Set
    End Property

    Public Property X2() As Integer
        Get
            Return m_X2
        End Get
        Set(ByVal value As Integer)
            m_X2 = value
        End Set
    End Property

    Public Property Y2() As Integer
        Get
            Return m_Y2
        End Get
        Set(ByVal value As Integer)
            m_Y2 = value
        End Set
    End Property

    Public Property Tag() As Integer
        Get
            Return m_Tag
        End Get
        Set(ByVal value As Integer)
            m_Tag = value
        End Set
    End Property

    Public Property Flag() As Integer
        Get
            Return m_Flag
        End Get
        Set(ByVal value As Integer)
            m_Flag = value
        End Set
    End Property

    ''' <summary>
    ''' Leaves EmployeeID and MasterProjectID at the Integer default of 0; use the longer overload
    ''' or the properties when those links matter.
    ''' </summary>
    Public Sub New(ByVal ID As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal Tag As Integer)
        m_ID = ID
        m_X = X
        m_Y = Y
        m_X2 = X2
        m_Y2 = Y2
        m_Tag = Tag
    End Sub

    ''' <summary>
    ''' The parameter order differs from the field order: EmployeeID and MasterProjectID come before
    ''' ID, so positional calls must follow this order.
    ''' </summary>
    Public Sub New(ByVal EmployeeID As Integer, ByVal MasterProjectID As Integer, ByVal ID As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal Tag As Integer)
        m_EmployeeID = EmployeeID
        m_MasterProjectID = MasterProjectID
        m_ID = ID
        m_X = X
        m_Y = Y
        m_X2 = X2
        m_Y2 = Y2
        m_Tag = Tag
    End Sub

End Class
