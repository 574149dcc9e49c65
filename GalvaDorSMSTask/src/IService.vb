''' <summary>
''' Defines what a text-message service exposes: read-only descriptive data and supported types,
''' settable credentials, message fields and options, an extra-parameter table, and Send and Info
''' operations returning untyped results.
''' </summary>
Public Interface IService
    ReadOnly Property URL() As String
    ReadOnly Property Name() As String
    ReadOnly Property Help() As String
    ReadOnly Property ServiceURL() As String
    ReadOnly Property Types() As SMSType
    Property Username As String
    Property Password As String
    Property HTTPS As Boolean
    Property Recipient As String
    Property Sender As String
    Property Text As String
    Property Delay As String
    Property Type As String
    Property Parameter As String
    ReadOnly Property AdditionalParameter As DataTable

    Function Send() As Object
    Function Info() As Object
End Interface
