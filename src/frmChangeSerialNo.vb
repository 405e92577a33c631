''' <summary>
''' Dialog that collects a product serial number in five text boxes, checks its shape and saves it
''' to the registry through RegValues. OK succeeds only when IsSrNoValid passes, and then the dialog
''' closes with DialogResult.OK; otherwise an error box shows and the dialog stays open.
''' </summary>
Public Class frmChangeSerialNo
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UIManager.ApplySenderForms(Me)
        Me.Icon = My.Resources.SfIcon
    End Sub


    Public Function IsSrNoValid()
        Dim lSrNo As String = GetSrNo()
        ' The joined form adds four dashes, so five 5-character boxes give 25 + 4 = 29. Any space,
        ' or any other total, fails, and only the total is checked, not how it splits among the
        ' boxes.
        If lSrNo.Length <> 29 Or (lSrNo.Contains(" ")) Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function GetSrNo()
        Return String.Format("{0}-{1}-{2}-{3}-{4}", txtSrNo1.Text, _
        txtSrNo2.Text, txtSrNo3.Text, txtSrNo4.Text, txtSrNo5.Text)

    End Function
    Private Sub btnOk_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btnOk.Click

        If IsSrNoValid() Then
            RegValues.ProductSerialNumber = GetSrNo()
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Else
            MessageBox.Show("Invalid Product Serial No", "Activation", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

    End Sub

    Private Sub txtSrNo1_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSrNo1.KeyDown
        ' Ctrl+V in the first box spreads a dash-separated clipboard value across the boxes. Parts
        ' beyond the fifth are ignored, and boxes with no matching part keep their text.
        If e.Control And e.KeyCode = Keys.V Then
            Dim srNos As String = Clipboard.GetText().ToString()
            Dim arrSplitNos() As String = srNos.Split("-")
            If arrSplitNos.Length > 0 Then
                txtSrNo1.Text = arrSplitNos(0)
            End If
            If arrSplitNos.Length > 1 Then
                txtSrNo2.Text = arrSplitNos(1)
            End If
            If arrSplitNos.Length > 2 Then
                txtSrNo3.Text = arrSplitNos(2)
            End If
            If arrSplitNos.Length > 3 Then
                txtSrNo4.Text = arrSplitNos(3)
            End If
            If arrSplitNos.Length > 4 Then
                txtSrNo5.Text = arrSplitNos(4)
            End If
        End If
    End Sub
End Class
