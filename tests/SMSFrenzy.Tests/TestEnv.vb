Imports System.Threading

' The program's shared state (the database connection, the caches, the main window) allows one
' test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestEnv

    ''' <summary>
    ''' Points the program at a new, empty data folder and reloads the caches from it.
    ''' </summary>
    Function UseNewDataFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "smsfrenzy-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Database.Close()
        Templates.GetAll()
        AutoText.GetAll()
        SenderProfiles.GetAll()
        DistributionList.GetAll()
        ContactCustomFields.GetAll()
        Outbox.GetAll()
        Drafts.GetAll()
        SentSMS.GetAll()
        Return folder
    End Function

    ''' <summary>
    ''' The main window, shown as the program shows it at start.
    ''' </summary>
    Function ShowMainWindow() As frmMain
        Dim f As New frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Pumps the message loop until done() holds or the time runs out.
    ''' </summary>
    Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not done()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return True
    End Function
End Module

''' <summary>
''' While it lives, answers every message box that the program shows, and keeps their texts.
''' </summary>
Friend Class MessageBoxAnswerer
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly mAnswer As DialogResult
    Private WithEvents mTimer As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New(ByVal answer As DialogResult)
        mAnswer = answer
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = mAnswer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
