Imports System.Threading

' The program's shared state (the database connection, the caches, the main window) allows one
' test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestEnv

    ''' <summary>
    ''' Points the program at a new, empty data folder and reloads the caches from it.
    ''' </summary>
    Sub UseNewDataFolder()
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
    End Sub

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
''' While it lives, answers each form that match picks out, once, when it is shown: a dialog that
''' the program shows modally waits for this.
''' </summary>
Friend Class FormAnswerer
    Implements IDisposable

    Private ReadOnly mMatch As Func(Of Form, Boolean)
    Private ReadOnly mAnswer As Action(Of Form)
    Private ReadOnly mAnswered As New List(Of Form)
    Private WithEvents mTimer As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New(ByVal match As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        mMatch = match
        mAnswer = answer
        mTimer.Start()
    End Sub

    Public Shared Function Answer(Of T As Form)(ByVal action As Action(Of T)) As FormAnswerer
        Return New FormAnswerer(Function(f) TypeOf f Is T, Sub(f) action(DirectCast(f, T)))
    End Function

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso Not mAnswered.Contains(f) AndAlso mMatch(f) Then
                mAnswered.Add(f)
                mAnswer(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class

''' <summary>
''' Answers every message box with answer, and keeps their texts.
''' </summary>
Friend Class MessageBoxAnswerer
    Inherits FormAnswerer

    Public ReadOnly Texts As List(Of String)

    Public Sub New(ByVal answer As DialogResult)
        Me.New(answer, New List(Of String))
    End Sub

    Private Sub New(ByVal answer As DialogResult, ByVal texts As List(Of String))
        MyBase.New(Function(f) f.GetType().Name = "MessageBoxForm",
                   Sub(f)
                       texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                       f.DialogResult = answer
                   End Sub)
        Me.Texts = texts
    End Sub
End Class

''' <summary>
''' A test of the screens: a new database with Seed's rows, and the main window around them.
''' </summary>
Public MustInherit Class ScreenTest
    Implements IDisposable

    Protected ReadOnly Main As frmMain

    Protected Sub New()
        UseNewDataFolder()
        Seed()
        Main = ShowMainWindow()
    End Sub

    Protected MustOverride Sub Seed()

    Protected Overridable Sub TearDown()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
        DeviceConnections.Connections.Clear()
        TearDown()
    End Sub

    Protected Function Child(Of T As Form)() As T
        Application.DoEvents()
        Return Main.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' The text of column 1 of each row, sorted.
    ''' </summary>
    Protected Shared Function Shown(ByVal grid As DataGridView, Optional ByVal column As String = Nothing) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(If(column Is Nothing, r.Cells(1), r.Cells(column)).FormattedValue)).OrderBy(Function(s) s).ToArray()
    End Function

    Protected Shared Sub SelectRows(ByVal grid As DataGridView, ByVal column As Integer, ByVal ParamArray values() As String)
        grid.ClearSelection()
        For Each r As DataGridViewRow In grid.Rows
            r.Selected = values.Contains(CStr(r.Cells(column).Value))
        Next
    End Sub

    Protected Shared Function Receivers(ByVal c As frmComposeSMS) As String()
        Return c.lstReceivers.Items.Cast(Of Object).Select(Function(i) c.lstReceivers.GetItemText(i)).ToArray()
    End Function

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as a key press or a click does.
    ''' </summary>
    Friend Shared Sub Raise(ByVal control As Control, ByVal onMethod As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, New Object() {e})
        Application.DoEvents()
    End Sub
End Class
