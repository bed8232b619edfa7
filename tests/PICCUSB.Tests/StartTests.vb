''' <summary>
''' Checks the form's state at start-up, reconnecting after an unplugged start, syntax colouring in
''' the editor, and the About dialog. Colour checks go through ColourAt, which reads the colour of a
''' word's first occurrence.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Selects the first match of word and returns that selection's colour as ARGB, so each checked
    ''' word must first occur where its expected colour applies.
    ''' </summary>
    Private Shared Function ColourAt(ByVal f As PICCUSB.Form1, ByVal word As String) As Integer
        f.m_syntaxRichTextBox.Select(f.m_syntaxRichTextBox.Text.IndexOf(word), word.Length)
        Return f.m_syntaxRichTextBox.SelectionColor.ToArgb()
    End Function

    <Fact>
    Sub Start_connects_to_the_board_and_colours_the_editor()
        Program.Open(Sub(f)
                         Assert.StartsWith("Connesso ! USB-HID board", f.LabelStatus.Text)
                         Assert.True(f.EseguiScriptToolStripMenuItem.Enabled)
                         Assert.Equal(Color.White.ToArgb(), f.BackColor.ToArgb())
                         Assert.Equal("One Shot", f.ToolStripComboBoxMode.Text)
                         Assert.Equal(Color.Blue.ToArgb(), ColourAt(f, "void"))
                     End Sub)
    End Sub

    <Fact>
    Sub Connect_shows_the_board_state_and_enables_run_only_when_present()
        Program.Open(Sub(f)
                         Assert.Equal("Non connesso...", f.LabelStatus.Text)
                         Assert.False(f.EseguiScriptToolStripMenuItem.Enabled)
                         ' An unplugged start tints the form pale red; a connected one leaves it
                         ' white.
                         Assert.Equal(Color.FromArgb(255, 230, 230), f.BackColor)
                         ' Plugging the board back in before clicking Connect lets the status and
                         ' run item recover.
                         Program.Unplug(False)
                         f.ConnettiUSBToolStripMenuItem.PerformClick()
                         Assert.StartsWith("Connesso ! ", f.LabelStatus.Text)
                         Assert.True(f.EseguiScriptToolStripMenuItem.Enabled)
                     End Sub, unplugged:=True)
    End Sub

    <Fact>
    Sub Editor_colours_keywords_comments_strings_and_numbers_of_new_text()
        Program.Open(Sub(f)
                         ' Setting the text recolours it; PORTB_Set inside the comment must stay
                         ' green, so comment colouring wins over identifiers.
                         f.m_syntaxRichTextBox.Text = "int n = 42; LOG(""testo""); // nota PORTB_Set"
                         Assert.Equal(Color.Blue.ToArgb(), ColourAt(f, "int"))
                         Assert.Equal(Color.Red.ToArgb(), ColourAt(f, "42"))
                         Assert.Equal(Color.Gray.ToArgb(), ColourAt(f, """testo"""))
                         Assert.Equal(Color.Green.ToArgb(), ColourAt(f, "// nota PORTB_Set"))
                         ' Plain identifiers and operators stay black.
                         Assert.Equal(Color.Black.ToArgb(), ColourAt(f, "n ="))
                     End Sub)
    End Sub

    <Fact>
    Sub About_box_shows_the_author()
        Program.Open(Sub(f)
                         Dim seen = Program.AnswerDialog()
                         f.InformazioniToolStripMenuItem.PerformClick()
                         ' The dialog title is the form's caption, followed by the author contact
                         ' as its text.
                         Assert.Equal(f.Text & "|author@mail.example", seen())
                     End Sub)
    End Sub

End Class
