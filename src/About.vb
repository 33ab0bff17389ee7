' Fills an about dialog with translated labels and license holder details when it loads. It also
' opens web pages through explorer when help is asked for or a logo is clicked. Load runs
' LoadLangText before LoadLicense, and both read shared values such as startPath, licType and the
' lic fields. Each handler turns off runtime errors unless startPath ends in Debug, so failures
' pass silently in other builds.
Imports System.ComponentModel

Public Class About
    Private Sub ShowHelp()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Shell("explorer ""http://www.product.example/help/manual/extra-notes.htm#about""", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
        ' Cancelling stops the form from going into its built-in context-help mode after the
        ' manual opens.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
        ' Marking it handled keeps the request from going on to parent controls.
        hlpevent.Handled = True
    End Sub

    Private Sub LoadLicense()
        If Not startPath Like "*Debug" Then On Error Resume Next
        lLicenseType.Text = GetLicenseText(licType)
        ' An F license shows a fixed Nosa text in orange-red. Any other type reuses the license
        ' label's color.
        If licType = "F" Then
            lCUName.Text = Nosa("anybody")
            lCUName.ForeColor = Color.FromArgb(243, 82, 37)
        Else
            lCUName.Text = licUser
            ' With user "ann" and company "acme" this gives "ann@acme". An empty user gives
            ' "@acme", which the next line trims to "acme".
            lCUName.Text = IIf(licCompany.Length < 1, lCUName.Text, lCUName.Text & "@" & licCompany).ToString
            If Microsoft.VisualBasic.Left(lCUName.Text, 1) = "@" Then lCUName.Text = lCUName.Text.Substring(1)
            If TSSFL.Net.Mail.TMailMessage.CheckEmailAddress(licEmail) Then lCUName.Text &= ", by " & licEmail
            lCUName.ForeColor = lLicenseType.ForeColor
        End If
    End Sub

    Private Sub Pictures_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbCompLogo.Click, pbProdLogo.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Only pbCompLogo opens the company page. The other logo falls through to the product
        ' page.
        If CType(sender, Control).Name = "pbCompLogo" Then
            Shell("explorer """ & "http://www.company.example/" & """", AppWinStyle.NormalFocus)
            Exit Sub
        End If
        Shell("explorer """ & "http://www.product.example/auto-mail-sender-standard-edition.htm" & """", AppWinStyle.NormalFocus)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        LoadLicense()
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.Text = Nosa("about") & EFN
        lMember.Text = Nosa("tms")
        lVer.Text = Nosa("version") & MAIN_VER & " (" & Nosa("build") & BUILD_VER & ")"
        lCopyright.Text = Nosa("copyright") & COPYRIGHT & " ZaldaNor Software. " & Nosa("rights")
        lLicensed.Text = Nosa("licensed_to")

        tt.SetToolTip(pbCompLogo, Nosa("comp_home"))
        tt.SetToolTip(pbProdLogo, Nosa("prod_home"))
        bOK.Text = Nosa("ok")
    End Sub
End Class
