''' <summary>
''' Adds no members; all behaviour comes from the inherited hCustomerShipping.
''' </summary>
Public Class cCustomer
    Inherits hCustomerShipping

End Class
