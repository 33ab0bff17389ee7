Imports System.IO

''' <summary>The main window's template jobs: templates, Insert, Find and the Toggle menu.</summary>
Public Class TemplatesTests
    ''' <summary>
    ''' These bind three Xlib calls from libX11.so.6, so Activate works only where that library and
    ''' an X display can be reached.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XSetInputFocus Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal revertTo As Integer, ByVal time As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    ''' <summary>
    ''' Gives the form the X input focus, as a window manager does when the user clicks it: Mono's
    ''' SendKeys types into the active window only, and under a bare Xvfb no window is active.
    ''' </summary>
    Private Shared Sub Activate(ByVal f As Form)
        ' With a null name, XOpenDisplay opens the display given by the DISPLAY environment
        ' variable.
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' RevertTo 2 is Xlib's RevertToParent and a time of zero is CurrentTime; the form's Handle
        ' serves as the X window id.
        XSetInputFocus(display, f.Handle, 2, IntPtr.Zero)
        XCloseDisplay(display)
        UI.Pump(200)
    End Sub

    ''' <summary>Clicks a toolbar button or an item of a toolbar menu.</summary>
    Friend Shared Sub Click(ByVal item As ToolStripItem)
        ' An item whose owner is a ToolStripDropDownButton goes through tsddb_DropDownItemClicked
        ' with the item as the clicked item; any other item goes straight to ToolbarClicked as the
        ' sender.
        If TypeOf item.OwnerItem Is ToolStripDropDownButton Then
            UI.Invoke(My.Forms.Main, "tsddb_DropDownItemClicked", item.OwnerItem, New ToolStripItemClickedEventArgs(item))
        Else
            UI.Invoke(My.Forms.Main, "ToolbarClicked", item)
        End If
    End Sub

    ''' <summary>
    ''' Overload for plain controls such as bRename and bRemove, which share the Buttons_Click
    ''' handler with the control as the sender.
    ''' </summary>
    Private Shared Sub Click(ByVal button As Control)
        UI.Invoke(My.Forms.Main, "Buttons_Click", button, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Reads a template file by name from the data folder's templates directory, or returns Nothing
    ''' when it is absent, so a test can check both saves and deletes.
    ''' </summary>
    Private Shared Function Saved(ByVal name As String) As String
        Dim file As String = Path.Combine(Program.DataFolder, "templates", name & ".amsse")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
    End Function

    <Fact>
    Public Sub TemplatesAreSavedSwitchedRenamedAndDeleted()
        Program.Start()
        UI.Run(Sub()
                   With My.Forms.Main
                       .tbSubject.Text = "Spring news"
                       .tbBody.Text = "Spring is here."
                       UI.Reply("Spring")
                       Click(.tsmiSave)
                       Assert.Contains("<Content>Spring is here.</Content>", Saved("Spring"))
                       ' After a save, the window title ends with " - " and the name of the open
                       ' template.
                       Assert.EndsWith(" - Spring", .Text)

                       UI.Reply()
                       Click(.tsbNew)
                       Assert.Equal("", .tbSubject.Text)
                       .tbSubject.Text = "Winter news"
                       UI.Reply("Winter")
                       Click(.tsmiSaveAs)
                       ' Save As keeps Spring and adds Winter, so both names are listed, with
                       ' Spring first.
                       Assert.Equal({"Spring", "Winter"}, .tlvTemps.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())

                       ' Rename renames the template just saved, listed after the one open before.
                       UI.Reply("Autumn")
                       Click(.bRename)
                       Assert.Null(Saved("Winter"))
                       Assert.Contains("<Subject>Winter news</Subject>", Saved("Autumn"))
                       Assert.EndsWith(" - Autumn", .Text)

                       ' Leaving an edited template saves it.
                       .tbBody.Text = "Snow falls."
                       .tlvTemps.Items(0).Selected = False
                       ' After the rename, Autumn is row 0 and Spring is row 1, since selecting
                       ' row 1 brings back Spring's body; clearing row 0 first leaves a single
                       ' selection.
                       .tlvTemps.Items(1).Selected = True
                       Assert.Contains("<Content>Snow falls.</Content>", Saved("Autumn"))
                       Assert.Equal("Spring is here.", .tbBody.Text)

                       ' With two rows selected (Ctrl+click), Rename renames the first, which then is
                       ' the only one selected and open.
                       .tlvTemps.Items(0).Selected = True
                       UI.Reply("Summer")
                       ' Autumn, as row 0, is the first of the two selected rows, so it is the one
                       ' renamed to Summer.
                       Click(.bRename)
                       Assert.EndsWith(" - Summer", .Text)

                       UI.Reply(MsgBoxResult.Yes)
                       ' Removing deletes Summer's file and its row, which leaves Spring as the
                       ' only template.
                       Click(.bRemove)
                       Assert.Null(Saved("Summer"))
                       Assert.Equal({"Spring"}, .tlvTemps.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())

                       UI.Reply()
                       Click(.tsbNew)
                       Click(.tsmiSave)
                       ' A new, empty template is not saved; the only message shown is the string
                       ' Nosa("need_info") returns.
                       Assert.Equal({Nosa("need_info")}, UI.Messages.ToArray())
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub InsertPastesASignatureAndAMacroAtTheCaretOfThePlainBodyAndTextFromAFileThroughTheClipboard()
        Dim note As String = Path.Combine(Program.Home, "note.txt")
        Start(Sub(folder)
                  Dim data As String = File.ReadAllText(Path.Combine(folder, "amsse.xml"))
                  ' Adds one signature, S1, named Best with type T; its content is the text
                  ' expected at the caret.
                  File.WriteAllText(Path.Combine(folder, "amsse.xml"), data.Replace("<Signs />", "<Signs><S1 name=""Best"" type=""T"" content=""Best regards, Ann"" /></Signs>"))
                  File.WriteAllText(note, "From a file.")
              End Sub)
        UI.Run(Sub()
                   With My.Forms.Main
                       Activate(My.Forms.Main)
                       .tbBody.Text = "Hi "
                       ' The caret at 3 sits just after "Hi ", which is where the signature must
                       ' land.
                       .tbBody.Focus() : .tbBody.SelectionStart = 3
                       UI.Invoke(My.Forms.Main, "tsmiSign_DropDownItemClicked", .tsmiSign, New ToolStripItemClickedEventArgs(.tsmiSign.DropDownItems(0)))
                       ' The inserted text may appear only after the handler returns, so the test
                       ' waits until the body is longer than the three characters of "Hi ".
                       UI.PumpUntil(Function() .tbBody.Text.Length > 3)
                       UI.Invoke(My.Forms.Main, "Macros_DropDownItemClicked", .tsmiRec, New ToolStripItemClickedEventArgs(.tsmiRec.DropDownItems(0)))
                       UI.PumpUntil(Function() .tbBody.Text.EndsWith("}"))
                       ' The signature follows "Hi ", and the first tsmiRec item follows it as a
                       ' macro in braces.
                       Assert.Equal("Hi Best regards, Ann{" & Nosa("_first_") & "}", .tbBody.Text)
                       ' With no window manager, as here, no window is active again after the file dialog, and
                       ' the Ctrl+V goes nowhere: the text waits on the clipboard.
                       UI.Choose(note)
                       UI.Invoke(My.Forms.Main, "tsmiText_Click", .tsmiText, EventArgs.Empty)
                       Assert.Equal("From a file.", Clipboard.GetText())
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub FindSelectsEachMatchInThePlainBody()
        Program.Start()
        UI.Run(Sub()
                   With My.Forms.Main
                       .tbBody.Text = "one two one two"
                       UI.Reply("two")
                       Click(.tsbFind)
                       ' In "one two one two" the first "two" starts at index 4 and is 3 long, so
                       ' it becomes the selection.
                       Assert.Equal({4, 3}, {.tbBody.SelectionStart, .tbBody.SelectionLength})
                       ' F3 looks for the selected text again, past the selection.
                       UI.Reply()
                       UI.Invoke(My.Forms.Main, "tsmiShortcuts_DropDownItemClicked", .tsmiShortcuts, New ToolStripItemClickedEventArgs(.tsmiFindS))
                       ' The search resumes at 7, past that selection, and finds the second "two"
                       ' at index 12.
                       Assert.Equal({12, 3}, {.tbBody.SelectionStart, .tbBody.SelectionLength})
                   End With
               End Sub)
    End Sub

    <Fact>
    Public Sub TogglingAPaneHidesItAndTogglingAgainBringsItBack()
        Program.Start()
        UI.Run(Sub()
                   With My.Forms.Main
                       ' The six sizes line up with the six menu items in order, so tsmiTemps is
                       ' checked against scLeft's splitter distance and tsmiRight against scMain's
                       ' second panel width.
                       Dim layout As Func(Of Integer()) = Function() {.scLeft.SplitterDistance, .scLeft.Panel2.Height, .scRight.SplitterDistance, .scRight.Panel2.Width, .scMain.SplitterDistance, .scMain.Panel2.Width}
                       Dim before As Integer() = layout()
                       Dim pane As Integer = 0
                       For Each name As String In {"tsmiTemps", "tsmiSche", "tsmiHeader", "tsmiContent", "tsmiLeft", "tsmiRight"}
                           Dim item As ToolStripMenuItem = CType(.tsddbToggle.DropDownItems(name), ToolStripMenuItem)
                           Click(item)
                           Assert.False(item.Checked)
                           Assert.True(layout()(pane) < 1, name & " did not hide its pane")
                           Click(item)
                           Assert.True(item.Checked)
                           ' Toggling back must restore all six sizes, not just the hidden pane's,
                           ' so neither toggle may shift the other panes.
                           Assert.Equal(before, layout())
                           pane += 1
                       Next
                   End With
               End Sub)
    End Sub
End Class
