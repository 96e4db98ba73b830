' ---- Tests of frmMCrypt, driven as a user drives the window ----
' Windows Forms and the clipboard are not for parallel threads: every test stands in this one class.
Public Class frmMCryptTests

    ''' <summary>
    ''' Tests compare against this text exactly, so it must match the placeholder the form puts in
    ''' the empty input box, character for character.
    ''' </summary>
    Const Hint As String = "Type here or drag and drop a text file"

    ' ---- Open the window as the program's start does ----
    Private Function OpenForm() As frmMCrypt
        Dim form As New frmMCrypt()
        form.Show()
        ' Pumping pending window messages once lets the window finish showing before a test reads
        ' or sets its controls.
        Application.DoEvents()
        Return form
    End Function

    ' ---- Run a user's action and close the message box it opens; tell the message ----
    Private Function ReadMessage(action As Action) As String
        Dim message As String = Nothing
        ' A Windows Forms timer ticks on this same thread, and only while messages are being
        ' pumped; the modal message box's own loop does that while the action below is waiting.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If Not TypeOf open Is frmMCrypt Then
                                            'Mono's message box keeps its text in msgbox_text
                                            message = open.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(open)
                                            ' Stopping before closing keeps a later tick from
                                            ' finding the same box again while it is still in the
                                            ' list of open forms.
                                            closer.Stop()
                                            open.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        ' The action blocks here until the tick closes the box, so message is set by the time it
        ' returns.
        action()
        ' If the action opened no box, the timer is disposed unfired and Nothing is returned.
        closer.Dispose()
        Return message
    End Function

    ' ---- Type a text and a password, press - Process - and read the output ----
    Private Function Process(form As frmMCrypt, text As String, password As String) As String
        ' Setting the input fires the form's own text-changed handling, which empties any earlier
        ' output before the button is pressed.
        form.Controls("txtInputString").Text = text
        form.Controls("txtPassWord").Text = password
        Press(form, "cmdProcess")
        ' The click runs to completion before this line, so a refused input leaves whatever the
        ' form wrote to the output, which the tests expect to be empty.
        Return form.Controls("txtOutputString").Text
    End Function

    ' ---- Press one of the window's buttons ----
    Private Sub Press(form As frmMCrypt, buttonName As String)
        ' PerformClick raises the click only when the button is visible and enabled, as a user's
        ' click would.
        CType(form.Controls(buttonName), Button).PerformClick()
    End Sub

    ' ---- Raise one of a control's own events ----
    Private Sub Raise(box As Control, eventName As String, e As EventArgs)
        ' The protected On<event> method is looked up by name on Control but invoked on the given
        ' control. This runs the control's own override and the handlers the form attached. For
        ' example, "DragOver" calls OnDragOver.
        GetType(Control).GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {e})
    End Sub

    <Fact>
    Public Sub StartShowsTheHintAndTheCounter()
        Using form = OpenForm()
            Dim input As TextBox = form.Controls("txtInputString")
            Assert.Equal(Hint, input.Text)
            Assert.Equal(Color.Gray, input.ForeColor)
            ' 38 is the length of the hint itself, so the counter counts the placeholder too. Trim
            ' drops the trailing space the counter text carries.
            Assert.Equal("38 / 16000", form.Controls("txtCharacters").Text.Trim())
            Assert.Equal(New Size(700, 500), form.MinimumSize)

            'every button and both boxes lie inside the window
            For Each item As Control In form.Controls
                ' Bounds and the client rectangle share the form's client coordinates, so Contains
                ' fails if any edge of a control reaches outside the window.
                Assert.True(form.ClientRectangle.Contains(item.Bounds), item.Name & " " & item.Bounds.ToString())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EncryptGivesBracketTwoDigitsACharacterAndAKey()
        Using form = OpenForm()
            Dim output = Process(form, "Hello World", "secretpass12")
            ' Eleven characters at two digits each give 22 digits, so the pattern leaves 6 more
            ' digits after them.
            Assert.Matches("^\]\d{28}$", output)

            'the codes of the characters are swapped about, not left in order
            Assert.False(output.StartsWith("]6431696943"))

            'a character without a code is refused, not given the code of the one before it
            Assert.Equal("Input text cannot contain the character """ & vbTab & """", ReadMessage(Sub() Process(form, "Hello" & vbTab & "World", "secretpass12")))
            ' The refused text has already emptied the old output on being typed, and the refusal
            ' writes nothing new.
            Assert.Equal("", form.Controls("txtOutputString").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DecryptGivesTheTextBackOnlyWithTheSamePassword()
        Using form = OpenForm()
            Dim encrypted = Process(form, "Hello World", "secretpass12")
            Assert.Equal("Hello World", Process(form, encrypted, "secretpass12"))
            ' A password differing only in its last character must not give the text back.
            Assert.NotEqual("Hello World", Process(form, encrypted, "secretpass13"))

            'a password character without a code counts the same both ways
            encrypted = Process(form, "Hello World", "pässwort1234")
            Assert.Equal("Hello World", Process(form, encrypted, "pässwort1234"))
        End Using
    End Sub

    <Fact>
    Public Sub EveryLineBreakComesBackAsNewLine()
        Using form = OpenForm()
            For Each lineBreak In {vbLf, vbCrLf}
                Dim encrypted = Process(form, "Hello World 123" & lineBreak & "Line two!", "secretpass12")
                ' Decrypting writes Environment.NewLine whatever break the input used, so the
                ' expected text depends on the platform running the test.
                Assert.Equal("Hello World 123" & Environment.NewLine & "Line two!", Process(form, encrypted, "secretpass12"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ProcessRefusesShortInputLongInputAndShortPassword()
        Using form = OpenForm()
            Assert.Equal("Input text must be at least 2 characters", ReadMessage(Sub() Process(form, "a", "secretpass12")))
            Assert.Equal("Password must be at least 10 digits long", ReadMessage(Sub() Process(form, "Hello World", "Password")))
            ' A leading bracket marks the input as encrypted text, and three characters are too
            ' few to be a complete one.
            Assert.Equal("Input text is not a complete encrypted text", ReadMessage(Sub() Process(form, "]12", "secretpass12")))
            ' None of the three refusals writes any output.
            Assert.Equal("", form.Controls("txtOutputString").Text)

            'the counter warns as the text comes in, - Process - once more
            ReadMessage(Sub() form.Controls("txtInputString").Text = New String("a"c, 16001))
            ' The form warns about the over-long text once while it is being set and again when
            ' Process is pressed.
            Assert.Equal("Input text cannot exceed 16000 characters", ReadMessage(Sub() Press(form, "cmdProcess")))
            Assert.Equal("", form.Controls("txtOutputString").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CounterFollowsTheInputAndEmptiesTheOutput()
        Using form = OpenForm()
            Dim input As TextBox = form.Controls("txtInputString")
            Process(form, "Hello World", "secretpass12")
            input.Text = "abc"
            ' Unlike the starting text, the counter here is compared with its trailing space.
            Assert.Equal("3 / 16000 ", form.Controls("txtCharacters").Text)
            Assert.Equal("", form.Controls("txtOutputString").Text)

            input.Text = "]123"
            ' A leading bracket makes the counter show a mode instead of a count.
            Assert.Equal("Decoding", form.Controls("txtCharacters").Text)

            Assert.Equal("Input text cannot exceed 16000 characters", ReadMessage(Sub() input.Text = New String("a"c, 16001)))
            ' The over-long text is kept rather than cut, and the counter shows it above the
            ' limit.
            Assert.Equal("16001 / 16000 ", form.Controls("txtCharacters").Text)
        End Using
    End Sub

    <Fact>
    Public Sub PasswordIsMaskedAndRedUnderTenCharacters()
        Using form = OpenForm()
            Dim password As TextBox = form.Controls("txtPassWord")
            password.Text = "short"
            Assert.Equal("*"c, password.PasswordChar)
            Assert.Equal(Color.Red, password.ForeColor)

            password.Text = "secretpass"
            ' "secretpass" has exactly ten characters, the least that turns the text black.
            Assert.Equal(Color.Black, password.ForeColor)

            CType(form.Controls("chkShowPassword"), CheckBox).Checked = True
            ' A null password character shows the text unmasked.
            Assert.Equal(ChrW(0), password.PasswordChar)
        End Using
    End Sub

    <Fact>
    Public Sub ClearButtonsBringBackTheHintAndEmptyTheOutput()
        Using form = OpenForm()
            Process(form, "Hello World", "secretpass12")
            Press(form, "cmdClearOutput")
            Assert.Equal("", form.Controls("txtOutputString").Text)

            Press(form, "cmdClearInput")
            Assert.Equal(Hint, form.Controls("txtInputString").Text)
            ' Clearing the input restores the gray hint rather than leaving the box empty.
            Assert.Equal(Color.Gray, form.Controls("txtInputString").ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub ClipboardButtonsCopyAndPaste()
        Using form = OpenForm()
            Dim encrypted = Process(form, "Hello World", "secretpass12")
            Press(form, "cmdCopyOutput")
            Assert.Equal(encrypted, Clipboard.GetText())

            form.Controls("txtInputString").Text = "copied input"
            Press(form, "cmdCopyInput")
            Assert.Equal("copied input", Clipboard.GetText())

            'an empty box leaves the clipboard as it is
            Press(form, "cmdCopyOutput")
            ' Setting the input at the step before emptied the output, so copying it must leave
            ' the clipboard holding the input's text.
            Assert.Equal("copied input", Clipboard.GetText())

            Clipboard.SetText(encrypted)
            Press(form, "cmdPasteInput")
            Assert.Equal(encrypted, form.Controls("txtInputString").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheOutputToTheDesktop()
        Dim desktop = My.Computer.FileSystem.SpecialDirectories.Desktop
        ' Taking the files already on the desktop first lets the test tell its own export apart
        ' from earlier ones.
        Dim before = Directory.GetFiles(desktop, "MCrypt Export - *.txt")
        Using form = OpenForm()
            'nothing is written while the output is empty
            Press(form, "cmdExport")
            Assert.Equal(before, Directory.GetFiles(desktop, "MCrypt Export - *.txt"))

            Dim encrypted = Process(form, "Hello World", "secretpass12")
            Press(form, "cmdExport")
            ' Single fails unless exactly one new export file appeared.
            Dim written = Directory.GetFiles(desktop, "MCrypt Export - *.txt").Except(before).Single()
            Dim exported = File.ReadAllText(written)
            ' The file is deleted before the assertions so a failing check does not leave it
            ' behind.
            File.Delete(written)
            Assert.Matches("MCrypt Export - \d\d-\d\d-\d{4} \d\dh\d\dm\d\ds\.txt$", written)
            Assert.Equal(encrypted, exported)
        End Using
    End Sub

    ' ---- Drag a file over the input box as the shell does, and drop it when taken ----
    Private Function DropFile(input As TextBox, path As String) As DragDropEffects
        ' The path goes in as a one-item array under the "FileNameW" format, the way a dragged
        ' file arrives.
        Dim data As New DataObject("FileNameW", New String() {path})
        Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.Copy)
        Raise(input, "DragOver", e)
        ' The effect starts as Copy, so a file is refused only if the form's drag-over handling
        ' sets it to None; in that case nothing is dropped.
        If e.Effect <> DragDropEffects.None Then Raise(input, "DragDrop", e)
        Return e.Effect
    End Function

    <Fact>
    Public Sub DroppedTextFilesAreReadAndOtherFilesRefused()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The first file uses a bare line feed, and the box must keep it unchanged.
        File.WriteAllText(Path.Combine(folder, "a.txt"), "first file" & vbLf & "line 2")
        File.WriteAllText(Path.Combine(folder, "b.txt"), "second file")
        File.WriteAllText(Path.Combine(folder, "c.doc"), "not text")
        Try
            Using form = OpenForm()
                Dim input As TextBox = form.Controls("txtInputString")
                Assert.True(input.AllowDrop)
                DropFile(input, Path.Combine(folder, "a.txt"))
                Assert.Equal("first file" & vbLf & "line 2", input.Text)

                DropFile(input, Path.Combine(folder, "b.txt"))
                Assert.Equal("second file", input.Text)

                Assert.Equal(DragDropEffects.None, DropFile(input, Path.Combine(folder, "c.doc")))
                ' The refused file leaves the text of the last accepted drop in place.
                Assert.Equal("second file", input.Text)
            End Using
        Finally
            ' The random folder is removed with all its files even when an assertion fails.
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub HoverClearsTheHintAndLeavingAnEmptyBoxBringsItBack()
        Using form = OpenForm()
            Dim input As TextBox = form.Controls("txtInputString")
            Raise(input, "MouseHover", EventArgs.Empty)
            ' Hovering replaces the hint with an empty box in black, ready for typing.
            Assert.Equal("", input.Text)
            Assert.Equal(Color.Black, input.ForeColor)

            Raise(input, "MouseLeave", EventArgs.Empty)
            ' Leaving while the box is still empty puts the hint back.
            Assert.Equal(Hint, input.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpTogglesItsTextAndAboutTellsTheWebAddress()
        Using form = OpenForm()
            Dim help As Button = form.Controls("cmdHelp")
            help.PerformClick()
            ' Help is written into the output box, and a second press empties it again.
            Assert.StartsWith("Welcome to the MCrypt Text Encryption Program", form.Controls("txtOutputString").Text)
            Assert.Equal("Clear Help", help.Text)

            help.PerformClick()
            Assert.Equal("", form.Controls("txtOutputString").Text)
            Assert.Equal("Help", help.Text)

            Assert.Equal("www.textcipher.example", ReadMessage(Sub() Press(form, "cmdAbout")))
        End Using
    End Sub

    <Fact>
    Public Sub ResizeSharesTheHeightAndMovesTheButtonsRight()
        Using form = OpenForm()
            form.Size = New Size(1000, 700)
            Dim input As TextBox = form.Controls("txtInputString")
            Dim output As TextBox = form.Controls("txtOutputString")
            ' The 700 is the outer height set above; with the integer division the input gets (700
            ' - 100) \ 2 = 300.
            Assert.Equal((700 - 100) \ 2, input.Height)
            ' The output box fills down to 50 below the window's outer height, wherever its top
            ' lies.
            Assert.Equal(700 - output.Top - 50, output.Height)
            For Each name In {"cmdClearInput", "cmdCopyInput", "cmdPasteInput", "cmdClearOutput", "cmdCopyOutput", "cmdExport", "cmdHelp", "cmdAbout", "cmdExit"}
                ' Each listed button keeps a 10-wide gap to the right of the input box's right
                ' edge.
                Assert.Equal(input.Right + 10, form.Controls(name).Left)
            Next
        End Using
    End Sub

End Class
