''' <summary>
''' Delegate signatures: one passes a key and a status string, the other only a key.
''' </summary>
Public Delegate Sub CallBackDelegate(ByVal key As String, ByVal status As String)
Public Delegate Sub ThreadFunctionDelegate(ByVal key As String)
