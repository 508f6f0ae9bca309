''' <summary>
''' Carries the fields of one transaction result as auto-implemented properties with no logic of
''' their own, so callers set and read every value. Most fields, including the date and hour, are
''' stored as strings, while amount, id and success use Decimal, Integer and Boolean types.
''' </summary>
Class TransactionResponse
    Public Property acquiringBank As String
    Public Property acquiringRIF As String
    Public Property aggregator As String
    Public Property amount As Decimal
    Public Property approvalNumber As String
    Public Property batch As String
    Public Property cardNumber As String
    Public Property commerceName As String
    Public Property commerceRIF As String
    Public Property conditionCVM As String
    ''' <summary>
    ''' The brackets are required because Date is a reserved Visual Basic keyword.
    ''' </summary>
    Public Property [date] As String
    Public Property hour As String
    Public Property id As Integer
    Public Property json As String
    Public Property merchantId As String
    Public Property printCondition As String
    Public Property printTicket As String
    Public Property printTicketFooter As String
    Public Property reference As String
    Public Property responseCode As String
    Public Property responseMessage As String
    Public Property signature As String
    Public Property state As String
    Public Property success As Boolean
    Public Property terminalId As String
    Public Property trace As String
    Public Property transactionType As String
    Public Property type As String
    Public Property version As String
End Class
