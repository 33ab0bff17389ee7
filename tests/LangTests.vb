Imports System.IO
Imports System.Reflection
Imports System.Xml

Public Class LangTests
    Private Shared Function LangFile(ByVal code As String) As XmlElement
        Dim xd As New XmlDocument()
        xd.Load(Path.Combine(Program.AppFolder, "langs", code & ".xml"))
        Return xd("LANG_TEXT")
    End Function

    <Fact>
    Public Sub StartUpLoadsEnglishAndTheLanguageMenuSwitchesToAnotherAndBack()
        Program.Start()
        UI.Run(Sub()
                   With My.Forms.Main
                       Assert.Equal(LangFile("en")("send").GetAttribute("text"), SelfService.Nosa("send"))
                       For Each lang As String() In {({"Deutsch", "de"}), ({"English", "en"})}
                           Dim item As ToolStripItem = .tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = lang(0))
                           UI.Invoke(My.Forms.Main, "tsddbLang_DropDownItemClicked", .tsddbLang, New ToolStripItemClickedEventArgs(item))
                           Assert.Equal(lang(1), My.Settings.lang)
                           Assert.Equal(LangFile(lang(1))("send").GetAttribute("text"), .tsbSend.Text)
                           Assert.True(CType(.tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = lang(0)), ToolStripMenuItem).Checked)
                           ' A message with no template file yet is captioned unsaved in the new language.
                           Assert.EndsWith(" - " & LangFile(lang(1))("unsaved_t").GetAttribute("text"), .Text)
                       Next
                       ' CC and BCC on "Use recipients file" with no file chosen are saved empty, so after a
                       ' switch the template shows that language's placeholder and Send skips them.
                       .tbSubject.Text = "Hello"
                       UI.Reply("Hello")
                       TemplatesTests.Click(.tsmiSave)
                       UI.Invoke(My.Forms.Main, "tsddbLang_DropDownItemClicked", .tsddbLang, New ToolStripItemClickedEventArgs(.tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Deutsch")))
                       Assert.EndsWith(" - Hello", .Text)
                       Assert.Equal({LangFile("de")("sel_rec").GetAttribute("text"), LangFile("de")("sel_rec").GetAttribute("text")}, {.lRecFileCC.Text, .lRecFileBCC.Text})
                   End With
               End Sub)
        Assert.NotEqual(LangFile("en")("send").GetAttribute("text"), LangFile("de")("send").GetAttribute("text"))
        ' Every language of the menu has a file with exactly the keys of the English one.
        Dim keys = Function(code As String) LangFile(code).ChildNodes.OfType(Of XmlElement).Select(Function(x) x.Name).ToArray()
        For Each code As String In {"de", "es", "fr", "tr", "pt_br", "sc", "tc", "ja", "ko"}
            Assert.Equal(keys("en"), keys(code))
        Next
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
