''' <summary>
''' Ship location record with the same shape as hCustomerShipping, inheriting all its properties.
''' </summary>
Public Class cShipLocation
    Inherits hCustomerShipping
End Class
