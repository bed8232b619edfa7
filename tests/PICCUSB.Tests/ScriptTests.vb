''' <summary>
''' Runs scripts through the form's script runner against a simulated board, then checks the debug
''' pane, dialogs, the log file and the commands the board received. Each test does all its work
''' inside the callback given to Program.Open. Dialogs are answered by a hook set up before the run.
''' In the loop test, callbacks queued with Program.Later drive the UI while the script keeps
''' running.
''' </summary>
Public Class ScriptTests

    <Fact>
    Sub One_shot_run_calls_the_board_and_reads_back_a_global()
        Program.Open(Sub(f)
                         Program.RunScript(f, "public void main() { PORTB_Set(0xA5); PORTB_Get(); DEBUG(""P"", PORTB_value); }")
                         ' 0xA5 is 165 decimal, so the DEBUG line is the name, a tab, 165d, a tab,
                         ' then the hex in brackets, ending with a newline.
                         Assert.Equal("P" & vbTab & "165d" & vbTab & " (0xA5)" & vbNewLine, f.txtDebug.Text)
                         ' Two commands are expected: the set carrying A5 and the get carrying 00.
                         Assert.Equal({"04 A5", "05 00"}, Program.Sent(2))
                     End Sub)
    End Sub

    <Fact>
    Sub Compile_errors_are_shown_with_their_line_and_nothing_runs()
        Program.Open(Sub(f)
                         Dim seen = Program.AnswerDialog()
                         Program.RunScript(f, "public void main() {" & vbLf & "  PORTB_Set(1);" & vbLf & "  x = ;" & vbLf & "}")
                         Assert.StartsWith("Errori compilazione|Error: CS", seen())
                         Assert.Contains("Riga: 3 , colonna ", seen())
                         ' Nothing reaches the board even though PORTB_Set comes before the error,
                         ' and the run item stays enabled.
                         Assert.Empty(Program.Sent(1))
                         Assert.True(f.EseguiScriptToolStripMenuItem.Enabled)
                     End Sub)
    End Sub

    <Fact>
    Sub Run_without_board_says_device_not_found_and_runs_nothing()
        Program.Open(Sub(f)
                         ' With the board gone, the run is refused, the status label changes and
                         ' the debug pane stays empty.
                         Program.Unplug(True)
                         Dim seen = Program.AnswerDialog()
                         Program.RunScript(f, "public void main() { DEBUG(""x"", 1); }")
                         Assert.EndsWith("|Device non trovato", seen())
                         Assert.Equal("Non Connesso", f.LabelStatus.Text)
                         Assert.Equal("", f.txtDebug.Text)
                     End Sub)
    End Sub

    <Fact>
    Sub Loop_runs_main_init_once_then_main_with_soft_keys_until_stop()
        Program.Open(Sub(f)
                         Dim enabledWhileRunning As Boolean
                         ' Index 1 selects the looping mode rather than One Shot.
                         f.ToolStripComboBoxMode.SelectedIndex = 1
                         ' At 300 ms this records that the controls and STOP are live, sets switch
                         ' 1 and value 7, and presses button 1. It then queues STOP 700 ms later.
                         Program.Later(300, Function()
                                                enabledWhileRunning = f.GroupBox1.Enabled AndAlso f.STOPToolStripMenuItem.Visible
                                                f.CheckBox1.Checked = True
                                                f.NumericUpDown1.Value = 7
                                                f.btnSoft1.PerformClick()
                                                Program.Later(700, Function()
                                                                       f.STOPToolStripMenuItem.PerformClick()
                                                                       Return True
                                                                   End Function)
                                                Return True
                                            End Function)
                         Program.RunScript(f, "public void main_init() { DEBUG(""I"", 1); }" & vbLf &
                                           "public void main() { if (Soft_Push_Button_1 == 1) DEBUG(""B"", Soft_Switch_1 + Soft_Value_1); DOEVENTS(); }")
                         Dim lines = f.txtDebug.Lines.Where(Function(l) l <> "").ToArray()
                         Assert.True(enabledWhileRunning)
                         Assert.False(f.GroupBox1.Enabled)
                         ' The main_init line comes last, so later output appears above earlier
                         ' output.
                         Assert.Equal("I" & vbTab & "1d" & vbTab & " (0x1)", lines.Last())
                         ' Every other line is the B line: the checked switch counts as 1, plus
                         ' value 7, which gives 8.
                         Assert.Equal(lines.Length - 1, lines.Count(Function(l) l = "B" & vbTab & "8d" & vbTab & " (0x8)"))
                         ' The range bounds how many loop passes logged within the timed window.
                         Assert.InRange(lines.Length, 2, 10)
                     End Sub)
    End Sub

    <Fact>
    Sub Input_box_answer_goes_to_the_log_file_and_get_debug_asks_the_board()
        Program.Open(Sub(f)
                         Program.AnswerDialog(Sub(d) Program.Accept(d, "ciao"))
                         Program.RunScript(f, "public void main() { LOG((string)Input_Box(""Nome"")); DOEVENTS(); Get_Debug(); }")
                         ' BOM and line breaks are trimmed so only the answered text is compared.
                         Assert.Equal("ciao", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "USB2HID.LOG")).Trim(ChrW(&HFEFF), ChrW(13), ChrW(10)))
                         ' Get_Debug sends exactly one command, 33.
                         Assert.Equal({"33"}, Program.Sent(1))
                     End Sub)
    End Sub

End Class
