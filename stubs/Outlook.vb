' Stand-in for Outlook's interop classes (Outlook is a host program that cannot be had here). The
' contacts folder is the folder "Outlook" in the data folder (the DataDirectory, else the program's
' folder): each subfolder is a MAPIFolder, and its contacts are the rows of contacts.csv in it, with
' the columns FirstName,LastName,MobileTelephoneNumber,BusinessAddressCity (row 1 the header).
Imports System.IO

Namespace Global.Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderContacts = 10
    End Enum

    Public Class Application
        Public ReadOnly Session As New [NameSpace]

        Public Sub Quit()
        End Sub
    End Class

    Public Class [NameSpace]
        Public Function GetDefaultFolder(ByVal folder As OlDefaultFolders) As MAPIFolder
            Return New MAPIFolder(Path.Combine(MobUtils.CService.DataFolder, "Outlook"))
        End Function
    End Class

    Public Class ContactItem
        Public FirstName, LastName, MobileTelephoneNumber, BusinessAddressCity As String
    End Class

    ''' <summary>
    ''' A list that counts from 1, as Outlook's collections do.
    ''' </summary>
    Public Class OneBasedList(Of T)
        Private ReadOnly mItems As New List(Of T)

        Public Sub New(ByVal items As IEnumerable(Of T))
            mItems.AddRange(items)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return mItems(index - 1)
            End Get
        End Property
    End Class

    Public Class MAPIFolder
        Private ReadOnly mPath As String

        Public Sub New(ByVal folderPath As String)
            mPath = folderPath
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return IO.Path.GetFileName(mPath)
            End Get
        End Property

        Public ReadOnly Property Folders() As OneBasedList(Of MAPIFolder)
            Get
                Dim dirs As String() = If(Directory.Exists(mPath), Directory.GetDirectories(mPath), New String() {})
                Array.Sort(dirs, StringComparer.OrdinalIgnoreCase)
                Return New OneBasedList(Of MAPIFolder)(dirs.Select(Function(d) New MAPIFolder(d)))
            End Get
        End Property

        Public ReadOnly Property Items() As OneBasedList(Of Object)
            Get
                Dim list As New List(Of Object)
                Dim file As String = Path.Combine(mPath, "contacts.csv")
                If IO.File.Exists(file) Then
                    For Each line As String In IO.File.ReadAllLines(file).Skip(1)
                        If line.Trim().Length = 0 Then Continue For
                        Dim f() As String = (line & ",,,").Split(","c)
                        list.Add(New ContactItem With {.FirstName = f(0).Trim(), .LastName = f(1).Trim(), .MobileTelephoneNumber = f(2).Trim(), .BusinessAddressCity = f(3).Trim()})
                    Next
                End If
                Return New OneBasedList(Of Object)(list)
            End Get
        End Property
    End Class
End Namespace
