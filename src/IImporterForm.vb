''' <summary>
''' Contract for a form that shows progress as a title plus an index out of a maximum.
''' </summary>
Public Interface IImporterForm
    Sub SetProgress(ByVal Title As String, ByVal Index As Integer, ByVal Max As Integer)
End Interface
