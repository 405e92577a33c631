''' <summary>
''' The AutoTextType column of AutoText; the values are AutoText.cnAutoText*.
''' </summary>
Public Enum AutoTextType As Integer
    System = AutoText.cnAutoTextSystem
    Contact = AutoText.cnAutoTextContacts
    User = AutoText.cnAutoTextUser
End Enum
