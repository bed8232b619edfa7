''' <summary>
''' These tests drive the editor side of the form on the shared UI thread from Program.Open. They
''' cover loading and saving through the file menus, the title's unsaved-change mark, snippet
''' insertion from the combo box and the serial monitor. A click that opens a modal dialog blocks
''' the UI thread. So Program.AnswerDialog is armed before the click, and its Windows Forms timer
''' answers the dialog from inside the dialog's message loop.
''' </summary>
Public Class EditorTests

    <Fact>
    Sub Files_load_and_save_the_script_and_the_title_marks_unsaved_typing()
        Dim loaded = Path.Combine(Path.GetTempPath(), "piccusb-carica.txt")
        Dim savedAs = Path.Combine(Path.GetTempPath(), "piccusb-salva.txt")
        File.WriteAllText(loaded, "public void main() { }")
        ' Deleting the target first means the later read proves Save As created the file.
        File.Delete(savedAs)
        Program.Open(Sub(f)
                         Dim title = f.Text
                         ' Save with no file loaded is expected to leave the title unchanged.
                         f.SalvaToolStripMenuItem.PerformClick()
                         Assert.Equal(title, f.Text)
                         Program.AnswerDialog(Sub(d) Program.Accept(d, loaded))
                         f.CaricaToolStripMenuItem.PerformClick()
                         Assert.Equal("public void main() { }", f.m_syntaxRichTextBox.Text)
                         Assert.Equal("USB SWISS Knife [piccusb-carica]", f.Text)
                         ' OnKeyUp is protected, so typing is simulated by calling it through
                         ' reflection after the text is changed. The test sends two key releases
                         ' before it expects the (*) mark.
                         Dim keyUp = GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                         f.m_syntaxRichTextBox.Text &= " // a"
                         keyUp.Invoke(f.m_syntaxRichTextBox, {New KeyEventArgs(Keys.A)})
                         keyUp.Invoke(f.m_syntaxRichTextBox, {New KeyEventArgs(Keys.A)})
                         Assert.Equal("USB SWISS Knife [piccusb-carica] (*)", f.Text)
                         Program.AnswerDialog()
                         f.CaricaToolStripMenuItem.PerformClick()
                         Assert.Equal("public void main() { } // a", f.m_syntaxRichTextBox.Text)
                         ' Once a file is loaded, Save writes to it without a dialog and removes
                         ' the (*).
                         f.SalvaToolStripMenuItem.PerformClick()
                         ' The saved file may start with a byte-order mark, which is trimmed
                         ' before comparing.
                         Assert.Equal("public void main() { } // a", File.ReadAllText(loaded).TrimStart(ChrW(&HFEFF)))
                         Assert.Equal("USB SWISS Knife [piccusb-carica]", f.Text)
                         Program.AnswerDialog(Sub(d) Program.Accept(d, savedAs))
                         f.SalvaConNomeToolStripMenuItem.PerformClick()
                         Assert.Equal("public void main() { } // a", File.ReadAllText(savedAs).TrimStart(ChrW(&HFEFF)))
                         Assert.Equal("USB SWISS Knife [piccusb-salva]", f.Text)
                     End Sub)
    End Sub

    <Fact>
    Sub INS_replaces_the_selection_with_the_chosen_snippet_but_not_with_a_header()
        Program.Open(Sub(f)
                         f.m_syntaxRichTextBox.Text = "public void main() { XX }"
                         ' Offset 21 is just after "{ ", so this selects "XX".
                         f.m_syntaxRichTextBox.Select(21, 2)
                         ' Header entries such as "== LCD =======" must insert nothing. A snippet
                         ' entry replaces the selection.
                         f.ToolStripComboBoxPicC.SelectedItem = "== LCD ======="
                         f.INSToolStripMenuItem.PerformClick()
                         Assert.Equal("public void main() { XX }", f.m_syntaxRichTextBox.Text)
                         f.ToolStripComboBoxPicC.SelectedItem = "LCD_Init();"
                         f.INSToolStripMenuItem.PerformClick()
                         Assert.Equal("public void main() { LCD_Init(); }", f.m_syntaxRichTextBox.Text)
                     End Sub)
    End Sub

    <Fact>
    Sub Serial_monitor_opens_the_port_at_9600_8N1_and_appends_text_received_on_another_thread()
        Program.Open(Sub(f)
                         ' The port checks run only where the machine has a serial port. The
                         ' receive path below is tested either way.
                         If f.cmbPort.Items.Count > 0 Then
                             f.Button3.PerformClick()
                             Assert.True(f.SerialPort1.IsOpen)
                             Assert.Equal(f.cmbPort.Text, f.SerialPort1.PortName)
                             Assert.Equal({9600, 8}, {f.SerialPort1.BaudRate, f.SerialPort1.DataBits})
                             Assert.Equal(IO.Ports.Parity.None, f.SerialPort1.Parity)
                             Assert.Equal(IO.Ports.StopBits.One, f.SerialPort1.StopBits)
                         End If
                         ' ReceivedText is non-public and is called from another thread, as a
                         ' serial port's receive event would be.
                         Dim received = GetType(PICCUSB.Form1).GetMethod("ReceivedText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                         Dim worker = New Threading.Thread(Sub()
                                                               received.Invoke(f, {"ciao "})
                                                               received.Invoke(f, {"mondo"})
                                                           End Sub)
                         worker.Start()
                         ' Join blocks the UI thread, so ReceivedText must not wait for the UI
                         ' thread, or the join times out. DoEvents then runs any updates it queued
                         ' before the text is checked.
                         Assert.True(worker.Join(5000))
                         Application.DoEvents()
                         Assert.Equal("ciao mondo", f.txtSerial.Text)
                     End Sub)
    End Sub

End Class
