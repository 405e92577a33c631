''' <summary>
''' Two constant edition flags, for HTTP and for multiple devices, both set to False.
''' </summary>
Friend Class Edition
    Public Const CanHTTP As Boolean = False
    Public Const CanMultipleDevices As Boolean = False

End Class
