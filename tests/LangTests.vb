Imports System.IO
Imports System.Reflection
Imports System.Xml

Public Class LangTests
    Private Shared Function EnglishText(ByVal key As String) As String
        Dim xd As New XmlDocument()
        xd.Load(Path.Combine(Program.AppFolder, "langs", "en.xml"))
        Return xd("LANG_TEXT")(key).GetAttribute("text")
    End Function

    <Fact>
    Public Sub StartUpLoadsEnglishAndTheLanguageMenuReloadsIt()
        Program.Start()
        UI.Run(Sub()
                   With My.Forms.Main
                       Assert.Equal(EnglishText("send"), SelfService.Nosa("send"))
                       Assert.NotEqual("send", SelfService.Nosa("send"))
                       ' Another language whose texts are not loaded: Nosa gives the keys back.
                       My.Settings.lang = "de"
                       Declarer.xeL = Nothing
                       UI.Invoke(My.Forms.Main, "LoadLangText")
                       Assert.Equal("send", .tsbSend.Text)
                       Dim english As ToolStripItem = .tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "English")
                       UI.Invoke(My.Forms.Main, "tsddbLang_DropDownItemClicked", .tsddbLang, New ToolStripItemClickedEventArgs(english))
                       Assert.Equal("en", My.Settings.lang)
                       Assert.Equal(EnglishText("send"), SelfService.Nosa("send"))
                       Assert.Equal(EnglishText("send"), .tsbSend.Text)
                       Assert.True(CType(.tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "English"), ToolStripMenuItem).Checked)
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryKeyOfTheMainWindowAndOptionsHasAnEnglishText()
        Program.Start()
        UI.Run(Sub()
                   Dim missing As New List(Of String)
                   For Each form As Form In New Form() {My.Forms.Main, My.Forms.Options}
                       For Each f As FieldInfo In form.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                           Dim v As Object = f.GetValue(form), keys As New List(Of String)
                           If TypeOf v Is Control Then keys.AddRange({CType(v, Control).AccessibleDescription, CType(v, Control).AccessibleName})
                           If TypeOf v Is ToolStripItem Then keys.AddRange({CType(v, ToolStripItem).AccessibleDescription, CType(v, ToolStripItem).AccessibleName})
                           If TypeOf v Is ColumnHeader AndAlso form Is My.Forms.Options Then keys.Add(CStr(CType(v, ColumnHeader).Tag))
                           For Each k As String In keys
                               If Not String.IsNullOrEmpty(k) AndAlso Declarer.xeL(k.ToLower) Is Nothing Then missing.Add(form.Name & "." & f.Name & ": " & k)
                           Next
                       Next
                   Next
                   Assert.Empty(missing)
               End Sub)
    End Sub
End Class
