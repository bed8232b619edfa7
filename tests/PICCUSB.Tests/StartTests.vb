Public Class StartTests

    <Fact>
    Sub Start_connects_to_the_board_and_colours_the_editor()
        Program.Open(Sub(f)
                        Assert.StartsWith("Connesso ! USB-HID board", f.LabelStatus.Text)
                        Assert.True(f.EseguiScriptToolStripMenuItem.Enabled)
                        Assert.Equal(Color.White.ToArgb(), f.BackColor.ToArgb())
                        Assert.Equal("One Shot", f.ToolStripComboBoxMode.Text)
                        Dim at = f.m_syntaxRichTextBox.Text.IndexOf("void")
                        f.m_syntaxRichTextBox.Select(at, 4)
                        Assert.Equal(Color.Blue.ToArgb(), f.m_syntaxRichTextBox.SelectionColor.ToArgb())
                    End Sub)
    End Sub

    <Fact>
    Sub Start_without_board_shows_not_connected_and_disables_run()
        Program.Open(Sub(f)
                        Assert.Equal("Non connesso...", f.LabelStatus.Text)
                        Assert.False(f.EseguiScriptToolStripMenuItem.Enabled)
                        Assert.Equal(Color.FromArgb(255, 230, 230), f.BackColor)
                    End Sub, unplugged:=True)
    End Sub

End Class
