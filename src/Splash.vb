''' <summary>
''' On load, shows EFN and the version as MAIN_VER with BUILD_VER in brackets, ignoring errors
''' unless the start path ends in Debug.
''' </summary>
Public Class Splash

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        lName.Text = EFN
        lVer.Text = MAIN_VER & " (" & BUILD_VER & ")"
    End Sub

End Class
