Public Class ViewUpgradeLicense

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are swallowed unless the start path ends in "Debug".
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        tbKey.Text = My.Settings.key
        LoadLicense()
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' AccessibleDescription is the text key; labels filled from the licence have none.
        Me.Text = Nosa(Me.AccessibleDescription)
        For Each icontrol As Control In Me.Controls
            If icontrol.AccessibleDescription IsNot Nothing Then
                If icontrol.AccessibleDescription.Length > 0 Then icontrol.Text = Nosa(icontrol.AccessibleDescription)
            End If
        Next
    End Sub

    ''' <summary>Shows the licence globals that start-up's key check set, the holder as About does.</summary>
    Private Sub LoadLicense()
        If Not startPath Like "*Debug" Then On Error Resume Next
        lLicenseType.Text = GetLicenseText(licType)
        If licType = "F" Then
            lCUName.Text = Nosa("anybody")
            lCUName.ForeColor = Color.FromArgb(243, 82, 37)
        Else
            lCUName.Text = licUser
            lCUName.Text = IIf(licCompany.Length < 1, lCUName.Text, lCUName.Text & "@" & licCompany).ToString
            If Microsoft.VisualBasic.Left(lCUName.Text, 1) = "@" Then lCUName.Text = lCUName.Text.Substring(1)
            If TSSFL.Net.Mail.TMailMessage.CheckEmailAddress(licEmail) Then lCUName.Text &= ", by " & licEmail
            lCUName.ForeColor = lLicenseType.ForeColor
        End If
        ' Only a paid licence expires.
        lExpire.Text = Nosa("lic_expire") & licExpire
        lExpire.Visible = licType <> "F"
        lOffer.Text = GetLicenseOffer(licType)
    End Sub

    Private Sub bUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUpgrade.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        If tbKey.Text.Trim.Length < 1 Then
            MsgBox(Nosa("no_key"), MsgBoxStyle.Information)
            tbKey.Select()
            Exit Sub
        End If
        ' The same check as start-up's, into locals: a refused key (the free version) changes
        ' neither the saved key nor the licence globals.
        Dim company, user, email, expire, sv As String, keyType As String = "F"
        TSSFL.Utility.General.VerifyKey(tbKey.Text.Trim, "AMSSE", company, user, email, keyType, expire, sv)
        If keyType = "F" Then
            MsgBox(Nosa("key_invalid"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        My.Settings.key = tbKey.Text.Trim
        My.Settings.Save()
        licCompany = company : licUser = user : licEmail = email : licType = keyType : licExpire = expire
        MsgBox(Nosa("key_ok"), MsgBoxStyle.Information)
        LoadLicense()
    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBuy.Click, bRetrieve.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The same pages as License > Purchase and License > Retrieve.
        If sender Is bBuy Then
            Shell("explorer ""http://www.productsite.example/order.htm""", AppWinStyle.NormalFocus)
        Else
            Shell("explorer ""http://www.company.example/contact.htm#key""", AppWinStyle.NormalFocus)
        End If
    End Sub
End Class
