''' <summary>
''' Defines message status codes, split at 10 into pending or failed and sent, plus encoding codes.
''' </summary>
Public Class SMS
    Public Enum Status As Short
        Unsent = 0
        Sending = 1
        Failed = 6
        Sent = 11
        Delivered = 12
    End Enum

    'Constants for different encoding selected
    Public Const cnEnc7Bit As Short = 0
    Public Const cnEnc8Bit As Short = 1
    Public Const cnEncUnicode As Short = 2
End Class
