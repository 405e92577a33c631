Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Management
Imports System.Text

''' <summary>
''' Decides whether the program runs licensed by rebuilding a machine serial from the first network
''' adapter's physical address and a disk serial, then comparing it with the stored activation
''' number once its character substitution is reversed. IsLicensed caches the result of
''' IsLicensedEnfored in the shared fields, so the check runs once per process unless
''' IsLicensedEnfored is called again directly or through ShowActivationWizard. SerialNo builds and
''' checks the machine serial, and ActivationNo maps a serial to the activation form and decodes
''' serials back to raw text. ActivateOnInternet sends both serials to an activation service and
''' hands back its reply text unchanged.
''' </summary>
Public Class VSLicenseManager

    Friend Const SMSSufix As String = " -SMS sent using SMS Frenzy Standard"
    ''' <summary>
    ''' Meaningful only once mHasLicenseStatus is True, and both fields are written together by
    ''' IsLicensedEnfored.
    ''' </summary>
    Shared mIsLicensed As Boolean = False
    Shared mHasLicenseStatus As Boolean = False


    ''' <summary>
    ''' A non-empty Suffix becomes "- Suffix", so "Inbox" yields a title ending in "- Inbox", and an
    ''' empty Suffix adds nothing.
    ''' </summary>
    Public Shared Function GetAppTitle(Optional ByVal Suffix As String = "") As String
        If Suffix.Length > 0 Then
            Suffix = "- " & Suffix
        End If
        If IsLicensed() Then
            Return "SMS Frenzy Standard " & Suffix
        Else
            Return "SMS Frenzy Standard - FREE Edition" & Suffix
        End If
    End Function

    Public Shared Sub ShowActivationWizard()
        ' Uses the uncached check so an activation made since startup is seen.
        If IsLicensedEnfored() Then
            MessageBox.Show("Product is already activated.", "Activation", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim frm As New frmActivate
            frm.ShowDialog()
            ' Refreshes the shared cache so IsLicensed and GetAppTitle reflect a number entered in
            ' the dialog.
            IsLicensedEnfored()
        End If
    End Sub

    ''' <summary>
    ''' Puts the raw serial, the encoded serial, its activation number and ActivationNo's decoding
    ''' of the encoded serial on the clipboard and in a message box, so the encode and decode steps
    ''' can be compared by eye.
    ''' </summary>
    Public Shared Sub TestActivation()

        Dim SrNo = SerialNo.Get
        Dim AcNo = ActivationNo.Get(SrNo)
        Dim sb As New StringBuilder
        sb.AppendLine(String.Format("RAW-SRNO: {0}", SerialNo.GetRawSerialNo()))
        sb.AppendLine(String.Format("FIN-SRNO: {0}", SrNo))
        sb.AppendLine(String.Format("FIN-ACT: {0}", AcNo))

        SrNo = ActivationNo.GetRawSerialNo(SrNo)
        sb.AppendLine(String.Format("RAW-SRNO: {0}", SrNo))
        Clipboard.SetText(sb.ToString())
        MsgBox(sb.ToString())


    End Sub

    ''' <summary>
    ''' Only the first call, or any call made before IsLicensedEnfored has run, does the full
    ''' hardware and registry check.
    ''' </summary>
    Public Shared Function IsLicensed() As Boolean
        If Not mHasLicenseStatus Then
            mIsLicensed = IsLicensedEnfored()
        End If
        Return mIsLicensed
    End Function
    Public Shared Function IsLicensedEnfored() As Boolean
        ' Set before any branch, so a failed or throwing check still marks the status as known and
        ' later IsLicensed calls return the cached False.
        mHasLicenseStatus = True

        If RegValues.ActivationNumber.Length > 0 Then
            Dim SerialNumber = SerialNo.Get()

            Try
                ' Any exception here, such as a character missing from a key table making IndexOf
                ' return -1, is swallowed and treated as unlicensed.
                If SerialNo.Validate(RegValues.ActivationNumber) Then
                    mIsLicensed = True
                    Return True
                End If
            Catch ex As Exception

            End Try
            mIsLicensed = False
            Return False
        Else
            mIsLicensed = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' Callers get either the response body or text starting with "ERROR: ", so they must inspect
    ''' the returned string rather than catch exceptions.
    ''' </summary>
    Friend Shared Function ActivateOnInternet(ByVal ProductSerialNo As String, ByVal SerialNo As String) As String
        Try
            Dim mURL As String = String.Format("http://www.activation-vendor.example/act/sfact/?psn={0}&msn={1}", ProductSerialNo, SerialNo)
            Dim Response As String = GetURLResponse(mURL)
            Return Response
        Catch ex As Exception
            Return "ERROR: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' A blocking GET. GetResponse throws on non-success HTTP status, and ActivateOnInternet turns
    ''' that exception into error text.
    ''' </summary>
    Friend Shared Function GetURLResponse(ByVal url As String) As String
        Dim r As HttpWebRequest = WebRequest.Create(url)
        Dim s As HttpWebResponse = r.GetResponse()
        Dim sr As New StreamReader(s.GetResponseStream())
        Dim result As String = sr.ReadToEnd
        sr.Close()
        sr.Dispose()
        Return result
    End Function

    ''' <summary>
    ''' Maps a machine serial to its activation number by swapping each character at position p in
    ''' EncKey for the one at p in Enc2Key. SerialNo holds the same two tables swapped, so its
    ''' DecryptActivationNo undoes this and Validate can compare the result with the machine serial.
    ''' </summary>
    Friend Class ActivationNo

        Const EncKey As String = "CMNODS89XTUVFGYZ134HIJKEAB2LPQRW5670"
        Const Enc2Key As String = "89XTABCFGQRWM70VNUYZ13OD2LPISJKE564H"
        Const RawKey As String = "7631892540"

        Public Shared Function [Get](ByVal srno As String) As String

            Dim mSrno = Encrypt(srno)
            mSrno = GetBlocks(mSrno)

            Return mSrno

        End Function

        Public Shared Function Encrypt(ByVal srno As String) As String
            ' OrderKey is the identity, so each character keeps its position and only its value is
            ' substituted.
            srno = srno.Replace("-", "")
            Dim OrderKey As Short() = New Short() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}

            Dim EncArr(0 To 25) As String
            Dim Encrypted As String = ""
            Dim Asc As Integer
            For i As Short = 0 To srno.Length - 1
                EncArr(OrderKey(i)) = srno(i)
                Asc = EncKey.IndexOf(EncArr(OrderKey(i)))
                EncArr(OrderKey(i)) = Enc2Key(Asc)
            Next
            Encrypted = String.Join("", EncArr)
            Return Encrypted
        End Function

        ''' <summary>
        ''' Dashes are inserted from the right so earlier offsets do not shift: a 25-character
        ''' string gets dashes at 20, 15, 10 and 5, giving five blocks of five.
        ''' </summary>
        Public Shared Function GetBlocks(ByVal srno As String) As String
            For i As Short = 4 To 1 Step -1

                srno = srno.Insert(i * 5, "-")
            Next
            Return srno
        End Function

        Public Shared Sub GetRawData(ByVal SerialNo As String, ByRef MAC As String, ByRef HDD As String)
            SerialNo = SerialNo.Replace("-", "")
        End Sub

        Public Shared Function TestProduct(ByVal Abbr As String, ByVal SerialNo As String) As Boolean
            Dim Raw = GetRawSerialNo(SerialNo)
            ' A machine serial decodes with its leading "SFS" intact, because SerialNo.Encrypt
            ' only substitutes digits, so TestProduct("SFS", SerialNo.Get()) is True.
            If Raw.StartsWith(Abbr) Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function GetRawSerialNo(ByVal SrNo As String) As String
            SrNo = SrNo.Replace("-", "")
            SrNo = DecryptToRawSerialNo(SrNo)
            Return SrNo
        End Function

        ''' <summary>
        ''' Inverts SerialNo.Encrypt: letters pass through, and each digit becomes its index in
        ''' RawKey, which holds the same digit string that Encrypt indexes by digit value. More than
        ''' 25 characters overflows SCode.
        ''' </summary>
        Public Shared Function DecryptToRawSerialNo(ByVal srno As String) As String
            Dim Raw As String = ""
            srno = srno.Replace("-", "")

            Dim OrderKey As Short() = New Short() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}

            Dim SCode(0 To 24) As String

            For i As Short = 0 To srno.Length - 1
                SCode(i) = srno(OrderKey(i))
            Next

            For i As Short = 0 To srno.Length - 1
                If IsNumeric(SCode(OrderKey(i))) Then
                    SCode(OrderKey(i)) = RawKey.IndexOf(SCode(OrderKey(i)))
                End If
            Next

            Raw = String.Join("", SCode)
            Return Raw
        End Function
    End Class
    Friend Class SerialNo

        Const DecKey As String = "89XTABCFGQRWM70VNUYZ13OD2LPISJKE564H"
        Const Dec2Key As String = "CMNODS89XTUVFGYZ134HIJKEAB2LPQRW5670"
        Const EncKey As String = "7631892540"

        Friend Shared Function Validate(ByVal ActNo As String) As Boolean
            Dim SrNo = [Get]()
            ActNo = DecryptActivationNo(ActNo)
            ' Both sides are in dashed block form, so an activation number matches only the
            ' machine whose adapter and disk produced this serial.
            If SrNo = ActNo Then
                Return True
            Else
                Return False
            End If
        End Function

        Friend Shared Function DecryptActivationNo(ByVal ActNo As String) As String
            ActNo = ActNo.Replace("-", "")
            Dim MyNo As String

            Dim OrderKey As Short() = New Short() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}

            Dim SCode(0 To 24) As String

            For i As Short = 0 To ActNo.Length - 1
                SCode(i) = ActNo(OrderKey(i))
            Next

            Dim Asc As Integer
            For i As Short = 0 To ActNo.Length - 1
                Asc = DecKey.IndexOf(SCode(OrderKey(i)))
                SCode(OrderKey(i)) = Dec2Key(Asc)
            Next

            MyNo = String.Join("", SCode)
            MyNo = GetBlocks(MyNo)

            Return MyNo
        End Function

        Friend Shared Function [Get]() As String

            Dim SrNo = GetRawSerialNo()
            SrNo = Encrypt(SrNo)
            SrNo = GetBlocks(SrNo)

            Return SrNo
        End Function

        Friend Shared Function GetRawSerialNo() As String
            Dim SrNo As String
            Dim MAC = GetMACAddress()
            Dim HDD = GetHDDSrNo()

            ' "0" + MAC + HDD is forced to 22 characters. For example, 12 MAC and 20 disk
            ' characters give 33, which is cut to "0" plus the first 21. Shorter input is
            ' left-padded with zeros, and the "SFS" prefix brings the total to the 25 slots the
            ' encoders use.
            SrNo = String.Format("0{0}", (MAC.Trim & HDD.Trim).ToString)

            If SrNo.Length < 22 Then
                SrNo = SrNo.PadLeft(22, "0")
            ElseIf SrNo.Length > 22 Then
                SrNo = "0" & SrNo.Substring(0, 21)
            End If

            SrNo = "SFS" & SrNo

            Return SrNo.ToUpper
        End Function

        Friend Shared Function GetBlocks(ByVal srno As String) As String
            For i As Short = 4 To 1 Step -1

                srno = srno.Insert(i * 5, "-")
            Next
            Return srno
        End Function

        ''' <summary>
        ''' Letters are kept and each digit d becomes the character at index d of EncKey. The input
        ''' has no dashes, since GetRawSerialNo never adds them.
        ''' </summary>
        Friend Shared Function Encrypt(ByVal srno As String)
            Dim OrderKey As Short() = New Short() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}

            Dim EncArr(0 To 24) As String
            Dim Encrypted As String = ""
            For i As Short = 0 To srno.Length - 1
                EncArr(OrderKey(i)) = srno(i)
                If IsNumeric(EncArr(OrderKey(i))) Then
                    EncArr(OrderKey(i)) = EncKey(CType(EncArr(OrderKey(i)), Integer))
                End If

            Next
            Encrypted = String.Join("", EncArr)
            Return Encrypted
        End Function

        Friend Shared Function GetMACAddress() As String

            If NetworkInterface.GetAllNetworkInterfaces.Length > 0 Then
                ' Only the first interface in enumeration order is used, so the serial depends on
                ' that order. No interfaces gives "0".
                Dim mac As String = NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress.ToString().Trim()
                mac = ToAlphaNumeric(mac)


                Return mac
            Else
                Return "0"
            End If

        End Function
        Friend Shared Function ToAlphaNumeric(ByVal s As String) As String
            ' Walks backwards so Remove does not shift characters that are still to be checked.
            For i = s.Length - 1 To 0 Step -1
                If Not (Char.IsLetterOrDigit(s(i))) Then
                    s = s.Remove(i, 1)
                End If
            Next
            Return s
        End Function
        Friend Shared Function GetHDDSrNo() As String

            Dim query = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
            query = New ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")

            For Each result As ManagementObject In query.Get()
                ' Concatenating "" turns a Nothing SerialNumber into an empty string. Only the
                ' first Win32_PhysicalMedia instance is read, and a blank serial or no instances
                ' both give "0".
                If result("SerialNumber") & "" = "" Then
                    Return "0"
                Else
                    Return ToAlphaNumeric(result("SerialNumber").ToString.Trim)
                End If
            Next

            Return "0"
        End Function
    End Class
End Class
