''' <summary>
''' Request outcomes held in IRequest.Result; NotFound is 0, the default, and Success is 5.
''' </summary>
Public Enum Enum_REQUEST_RESULT
  NotFound
  ServerError
  ClientError
  Maintenance
  AmazonError
  Success
End Enum
