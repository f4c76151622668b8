''' <summary>
''' Controls and layout are defined in this class's designer partial.
''' </summary>
Public Class AccountingPoPayments

End Class
