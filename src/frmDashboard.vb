''' <summary>
''' Shows a dashboard of today's and tomorrow's birthday and anniversary counts and the
''' pending-message count, each as a link label on a panel that is hidden when it has nothing to
''' show. GetDays runs on every activation but only requeries when its stored fetch times are not
''' later than the Contact or Outbox last-update times. The birthday and anniversary links gather
''' the matching contacts into a compose form and preload a template by title. The other links open
''' the outbox, sender profiles, a blank compose form or a device connection.
''' </summary>
Public Class frmDashboard

    ''' <summary>
    ''' Starts as Nothing, which is DateTime.MinValue, so the first GetDays call always passes its
    ''' staleness check.
    ''' </summary>
    Dim LastContactFetchDAte As DateTime = Nothing
    Dim LastOutboxFetchDAte As DateTime = Nothing
    Private Sub GetDays()
        ' The check uses Or, so a change to either contacts or outbox refreshes every section;
        ' equal timestamps also count as stale.
        If LastContactFetchDAte <= Contact.LastDateUpdated Or LastOutboxFetchDAte <= Outbox.LastDateUpdated Then
        Else 'No need to refetch
            Exit Sub
        End If

        Dim flg As Boolean
        Dim icnt As Integer
        flg = False
        icnt = Contact.GetBirthDaysCount(Now())
        If icnt > 0 Then
            lbnBirthDay.Text = icnt & " Birthdays"
            lbnBirthDay.Visible = True
            flg = True
        Else
            lbnBirthDay.Visible = False
        End If
        icnt = Contact.GetAnniversaryCount(Now())
        If icnt > 0 Then
            lbnAnniversay.Text = icnt & " Anniversaries"
            lbnAnniversay.Visible = True
            flg = True
        Else
            lbnAnniversay.Visible = False
        End If
        ' The panel is shown only if at least one of today's two counts is above zero.
        pnlTodays.Visible = flg

        flg = False
        ' Tomorrow is Now plus one day, so the date part moves forward by one, for example from
        ' the 31st to the 1st of the next month.
        icnt = Contact.GetBirthDaysCount(Now.AddDays(1))
        If icnt > 0 Then
            lbnBDTM.Text = icnt & " Birthdays"
            lbnBDTM.Visible = True
            flg = True
        Else
            lbnBDTM.Visible = False
        End If
        icnt = Contact.GetAnniversaryCount(Now.AddDays(1))
        If icnt > 0 Then
            lbnADTM.Text = icnt & " Anniversaries"
            lbnADTM.Visible = True
            flg = True
        Else
            lbnADTM.Visible = False
        End If
        pnlTomorows.Visible = flg

        ' Set after both contact sections have been filled, so a later contact update marks them
        ' stale again.
        LastContactFetchDAte = Now()

        flg = False
        icnt = Outbox.GetCount()
        If icnt > 0 Then
            lbnTillDateSMS.Text = icnt & " pending messages"
            lbnTillDateSMS.Visible = True
            flg = True
        Else
            lbnTillDateSMS.Visible = False
        End If
        pnlForgot.Visible = flg

        LastOutboxFetchDAte = Now()
        ' The payments panel is hidden on every refresh that gets this far.
        pnlPayments.Visible = False
    End Sub
    Public Shared Sub ShowMe()
        UIManager.ShowFormWithPanelSingle("frmDashboard")
    End Sub


    ''' <summary>
    ''' Activated fires each time the form regains focus, so GetDays acts as a cheap refresh that
    ''' exits early when nothing changed.
    ''' </summary>
    Private Sub frmDashboard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        GetDays()
    End Sub

    Private Sub frmDashboard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        UIManager.ResizeChildForms()
    End Sub

    Private Sub lbnBirthDay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnBirthDay.LinkClicked
        ComposeBirthDay(Now())
    End Sub

    Private Sub lbnBDTM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnBDTM.LinkClicked
        ComposeBirthDay(Now.AddDays(1))
    End Sub

    Private Sub lbnAnniversay_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnAnniversay.LinkClicked
        ComposeAnniversary(Now())
    End Sub

    Private Sub lbnADTM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnADTM.LinkClicked
        ComposeAnniversary(Now.AddDays(1))
    End Sub

    ''' <summary>
    ''' The compose form comes from ShowMe before any rows are read; when no contacts match, it
    ''' opens with no receivers added.
    ''' </summary>
    Sub ComposeBirthDay(ByVal dt As DateTime)
        Dim dt1 As DataTable
        dt1 = Contact.GetBirthDays(dt)
        Dim dr As DataRow
        Dim i As Integer
        Dim obj As frmComposeSMS
        obj = frmComposeSMS.ShowMe
        For i = 0 To dt1.Rows.Count - 1
            dr = dt1.Rows(i)
            obj.AddReceiver(dr("Id"), dr("FirstName"), dr("Mobile"))
        Next
        Dim dt2 As DataTable
        dt2 = Templates.AllItemsInMemory
        Dim rr As DataRow()
        ' With no wildcard, this LIKE keeps only titles equal to "Birthday", and the first such
        ' row's body is used.
        rr = dt2.Select("Title like 'Birthday'")
        If rr.Length > 0 Then
            obj.txtSMS.Text = rr(0)("Body")
        End If
    End Sub

    Sub ComposeAnniversary(ByVal dt As DateTime)
        Dim dt1 As DataTable
        ' Mirrors ComposeBirthDay, but reads anniversary contacts and the "Anniversary" template.
        dt1 = Contact.GetAniversaries(dt)
        Dim dr As DataRow
        Dim i As Integer
        Dim obj As frmComposeSMS
        obj = frmComposeSMS.ShowMe
        For i = 0 To dt1.Rows.Count - 1
            dr = dt1.Rows(i)
            obj.AddReceiver(dr("Id"), dr("FirstName"), dr("Mobile"))
        Next
        Dim dt2 As DataTable
        dt2 = Templates.AllItemsInMemory
        Dim rr As DataRow()
        rr = dt2.Select("Title like 'Anniversary'")
        If rr.Length > 0 Then
            obj.txtSMS.Text = rr(0)("Body")
        End If
    End Sub

    Private Sub lbnTillDateSMS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnTillDateSMS.LinkClicked
        frmOutbox.ShowMe()
    End Sub

    Private Sub lbnCreateSenderProfile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnCreateSenderProfile.LinkClicked
        frmManageSenderProfiles.ShowMeModal()
    End Sub

    Private Sub lbnComposeSMS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnComposeSMS.LinkClicked
        frmComposeSMS.ShowMe()
    End Sub

    Private Sub lbnSendSMS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbnSendSMS.LinkClicked
        DeviceConnections.Connect(True)
    End Sub
End Class
