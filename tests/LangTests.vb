Imports System.IO
Imports System.Reflection
Imports System.Xml

Public Class LangTests
    ''' <summary>
    ''' Loads langs/&lt;code&gt;.xml from the application folder and returns its LANG_TEXT root.
    ''' Each child element is one key whose text attribute holds the translation.
    ''' </summary>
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
                       ' At start, the English file's text for send is what the lookup returns.
                       Assert.Equal(LangFile("en")("send").GetAttribute("text"), SelfService.Nosa("send"))
                       ' The menu is rebuilt at each switch, so its items are looked up afresh.
                       Dim item = Function(name As String) .tsddbLang.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = name)
                       ' Switching to German and then back to English checks both directions of a
                       ' switch.
                       For Each lang As String() In {({"Deutsch", "de"}), ({"English", "en"})}
                           ' The language menu's click handler is called directly, with the item
                           ' found by its shown name.
                           UI.Invoke(My.Forms.Main, "tsddbLang_DropDownItemClicked", .tsddbLang, New ToolStripItemClickedEventArgs(item(lang(0))))
                           Assert.Equal(lang(1), My.Settings.lang)
                           Assert.Equal(LangFile(lang(1))("send").GetAttribute("text"), .tsbSend.Text)
                           ' The clicked language is shown checked in the rebuilt menu.
                           Assert.True(CType(item(lang(0)), ToolStripMenuItem).Checked)
                           ' A message with no template file yet is captioned unsaved in the new language.
                           Assert.EndsWith(" - " & LangFile(lang(1))("unsaved_t").GetAttribute("text"), .Text)
                       Next
                       ' CC and BCC on "Use recipients file" with no file chosen are saved empty, so after a
                       ' switch the template shows that language's placeholder and Send skips them.
                       .tbSubject.Text = "Hello"
                       UI.Reply("Hello")
                       TemplatesTests.Click(.tsmiSave)
                       ' Switching after the save makes the window reload the saved template in
                       ' German.
                       UI.Invoke(My.Forms.Main, "tsddbLang_DropDownItemClicked", .tsddbLang, New ToolStripItemClickedEventArgs(item("Deutsch")))
                       Assert.EndsWith(" - Hello", .Text)
                       Dim placeholder As String = LangFile("de")("sel_rec").GetAttribute("text")
                       ' Both the CC label and the BCC label show the German placeholder, because
                       ' no file was saved for them.
                       Assert.Equal({placeholder, placeholder}, {.lRecFileCC.Text, .lRecFileBCC.Text})
                   End With
               End Sub)
        ' If English and German had the same send text, the checks above could not tell the
        ' languages apart.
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
                       ' Non-public instance fields are scanned so every control and menu item the
                       ' form holds is reached.
                       For Each f As FieldInfo In form.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                           Dim v As Object = f.GetValue(form), keys As New List(Of String)
                           ' A control's AccessibleDescription and AccessibleName are both treated
                           ' as language keys.
                           If TypeOf v Is Control Then keys.AddRange({CType(v, Control).AccessibleDescription, CType(v, Control).AccessibleName})
                           If TypeOf v Is ToolStripItem Then keys.AddRange({CType(v, ToolStripItem).AccessibleDescription, CType(v, ToolStripItem).AccessibleName})
                           ' Only the Options window's column headers are checked; their key is
                           ' kept in Tag.
                           If TypeOf v Is ColumnHeader AndAlso form Is My.Forms.Options Then keys.Add(CStr(CType(v, ColumnHeader).Tag))
                           For Each k As String In keys
                               ' Empty keys are skipped. A key counts as missing when its
                               ' lowercase form finds no English entry.
                               If Not String.IsNullOrEmpty(k) AndAlso Declarer.xeL(k.ToLower) Is Nothing Then missing.Add(form.Name & "." & f.Name & ": " & k)
                           Next
                       Next
                   Next
                   ' All missing keys are gathered before asserting once, so one failure lists
                   ' every one of them.
                   Assert.Empty(missing)
               End Sub)
    End Sub
End Class
