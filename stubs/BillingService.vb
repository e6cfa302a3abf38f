' Stand-in for the payment service that sells the full version. No such service can be reached
' from here, so it takes the order and always answers that it is not paid.
Public Class BillingService

    ''' <summary>
    ''' Sends an order for the full version; True only when it has been paid.
    ''' </summary>
    Public Function Purchase(ByVal user As String, ByVal company As String, ByVal usermail As String) As Boolean
        Return False
    End Function

End Class
