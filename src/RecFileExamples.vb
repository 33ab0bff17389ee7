' Shows a dialog that offers to open the examples folder under startPath in Explorer, lets the
' user opt out of seeing it again through a saved setting, and closes with OK when Continue is
' clicked. Captions are filled on load, and the help handlers open a help page. Every handler
' ignores errors unless startPath ends in "Debug".
Imports System.ComponentModel

Public Class RecFileExamples

    Private Sub bExample_Click(sender As Object, e As EventArgs) Handles bExample.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The doubled quotes wrap the path so that Explorer receives it as one argument even when
        ' it contains spaces.
        Shell("explorer """ & startPath & "\examples""", AppWinStyle.NormalFocus)
    End Sub

    Private Sub cbImport_CheckedChanged(sender As Object, e As EventArgs) Handles cbNotShow.CheckedChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' A checked box means "don't show", so the stored flag is its inverse, and Save writes it
        ' at once.
        My.Settings.showExample = Not cbNotShow.Checked
        My.Settings.Save()
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        ' If the box was checked, this fires cbImport_CheckedChanged, which stores showExample as
        ' True.
        cbNotShow.Checked = False
    End Sub

    Private Sub bContinue_Click(sender As Object, e As EventArgs) Handles bContinue.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub ShowHelp()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Shell("explorer ""http://www.productsite.example/help/manual/extra-notes.htm#sample""", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' The title-bar help button and the HelpRequested event both lead to ShowHelp.
    ''' </summary>
    Private Sub Me_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        ShowHelp()
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim icontrol As System.Windows.Forms.Control
        ' Each caption comes from AccessibleDescription passed through Nosa. Only direct child
        ' controls are visited, and those with a null or empty description keep their designer
        ' text.
        Me.Text = Nosa(Me.AccessibleDescription)
        For Each icontrol In Me.Controls
            If icontrol.AccessibleDescription IsNot Nothing Then
                If icontrol.AccessibleDescription.Length > 0 Then icontrol.Text = Nosa(icontrol.AccessibleDescription)
            End If
        Next
    End Sub

End Class
