' Edits, runs and monitors scripts for a USB device. The script text in the syntax-highlighting
' editor is given to parametri.script, compiled and run through its "main" function, either once
' or repeatedly, while parametri.HID handles the device connection. Form controls write byte
' values into named script globals through GlobalSet, and these can change between passes of a
' looping run. A separate serial port monitor appends incoming text to txtSerial. At startup the
' form fills the port list, sets the log path and connects. A one-shot timer then reads a
' comma-separated command line and can load a script and run it unattended. The flags stopRequest,
' isClosing and UIPresent, plus the path in fileLog, are shared by the run, stop, close and batch
' paths.
Option Explicit On
Imports System.Text
Imports System.IO
Imports NanoScript.ScriptEngine
Imports System.IO.Ports

Public Class Form1

    ''' <summary>
    ''' Prefix of the window title; load and save append the bare file name in brackets, e.g.
    ''' "C:\s\demo.txt" gives "USB SWISS Knife [demo]".
    ''' </summary>
    Const progName As String = "USB SWISS Knife"

    Dim thisThread As System.Threading.Thread = Nothing
    ''' <summary>
    ''' Replays each value handler with Nothing arguments so every script global matches its
    ''' control. Because the push-button handlers set their global to 1 and start their reset
    ''' timers, this also pulses all four soft buttons. parametri.script must already exist, since
    ''' each handler calls GlobalSet on it.
    ''' </summary>
    Public Sub getUiValues()
        NumericUpDown1_ValueChanged(Nothing, Nothing)
        NumericUpDown2_ValueChanged(Nothing, Nothing)
        btnSoft1_Click(Nothing, Nothing)
        btnSoft2_Click(Nothing, Nothing)
        btnSoft3_Click(Nothing, Nothing)
        btnSoft4_Click(Nothing, Nothing)
        CheckBox1_CheckedChanged(Nothing, Nothing)
        CheckBox2_CheckedChanged(Nothing, Nothing)
    End Sub
    Dim batchMode As Boolean = False

    ''' <summary>
    ''' Set to False only by the command line. It then routes compile errors and a missing device to
    ''' the log file instead of a message box, and the form disposes itself after the run.
    ''' </summary>
    Dim UIPresent As Boolean = True
    ''' <summary>
    ''' Set by FormClosing and checked before a compiled script is run, so no run starts once the
    ''' form has begun to close.
    ''' </summary>
    Dim isClosing As Boolean = False
    ''' <summary>
    ''' Empty until Form1_Shown points it at USB2HID.LOG in the application folder; the command
    ''' line's second field can then replace it.
    ''' </summary>
    Dim fileLog As String = ""
    ''' <summary>
    ''' Appends one line in the system default encoding; every I/O error is swallowed, so logging
    ''' never raises into the caller.
    ''' </summary>
    Sub writeLOG(ByVal Cosa As String)
        Try
            File.AppendAllText(fileLog, Cosa & vbNewLine, Encoding.Default)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Has the same signature as ReceivedText, so that method can re-post itself to the UI thread.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)

    ''' <summary>
    ''' Prepends, so the newest value stays on top; e.g. tag "ADC" with 255 gives
    ''' "ADC&lt;tab&gt;255d&lt;tab&gt; (0xFF)". DoEvents before and after lets the box repaint while
    ''' a looping run holds the UI thread.
    ''' </summary>
    Sub showDebug(ByVal tag As String, ByVal valore As UShort)


        System.Windows.Forms.Application.DoEvents()
        txtDebug.Text = tag & vbTab & valore & "d" & vbTab & " (0x" & Hex(valore) & ")" & vbNewLine & txtDebug.Text

        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Cleared at the start of each run, set by STOP, ButtonStop and closing. The loop tests it
    ''' only between calls to main, so the current pass always finishes first.
    ''' </summary>
    Dim stopRequest As Boolean = False
    Private Sub doWork()
        If parametri.script.IsCompiled Then parametri.script.Execute("main", Nothing)

    End Sub
    ''' <summary>
    ''' Runs the editor text: load code, connect, compile, then execute. A missing device ends here
    ''' before compiling; in batch mode it is logged and the form is disposed.
    ''' </summary>
    Private Sub Button1_Click()
        resetScript()
        txtDebug.Clear()
        txtSerial.Clear()
        parametri.script.SetCode(m_syntaxRichTextBox.Text)


        parametri.HID.Connect()
        If Not parametri.HID.isAlive Then
            LabelStatus.Text = "Non Connesso"
            If UIPresent Then
                MsgBox("Device non trovato", MsgBoxStyle.Exclamation)
            Else
                writeLOG("Device non trovato")
                Me.Dispose()
            End If
            Exit Sub
        End If

        ' Cleared only after the device check, so a stop requested before this run does not cancel
        ' it.
        stopRequest = False


        ' Errors are reported as pairs of lines, e.g. "Error: 5 text" then "   Riga: 3 , colonna
        ' 7". Execution continues below, where IsCompiled decides whether anything runs.
        Try
            parametri.script.Compile()
        Catch err As ScriptingContextException
            Dim builder As New StringBuilder
            For Each err1 As ScriptingContextException.CompileError In err.errors
                builder.AppendLine(("Error: " + err1.errNumber.ToString & " " & err1.text))
                builder.AppendLine("   Riga: " + err1.line.ToString & " , colonna " & err1.column.ToString)
            Next

            If UIPresent Then
                MsgBox(builder.ToString, MsgBoxStyle.Critical, "Errori compilazione")

            Else
                writeLOG("!COMPILE ERROR!")
                writeLOG(builder.ToString)
            End If

        End Try

        ' Deleting the log here means every line written from this point on starts a fresh file.
        If parametri.script.IsCompiled And (Not isClosing) Then
            GroupBox1.Enabled = True
            Try
                File.Delete(fileLog)
            Catch ex As Exception

            End Try
            ' Disabling the run item keeps DoEvents in the loop from re-entering this method; STOP
            ' is shown only for LOOP mode.
            EseguiScriptToolStripMenuItem.Enabled = False
            STOPToolStripMenuItem.Visible = False

            ' The mode test ignores case. main_init is executed once only when the text contains
            ' the exact substring "main_init()", wherever it appears.
            If ToolStripComboBoxMode.Text.ToUpper = "LOOP" Then
                STOPToolStripMenuItem.Visible = True
                If m_syntaxRichTextBox.Text.Contains("main_init()") Then parametri.script.Execute("main_init", Nothing)
                ' The loop runs on the UI thread; DoEvents on each pass lets STOP, the soft
                ' controls and serial text be handled between calls to main.
                Do While Not stopRequest
                    System.Windows.Forms.Application.DoEvents()

                    parametri.script.Execute("main", Nothing)
                Loop
            Else
                parametri.script.Execute("main", Nothing)
            End If



            EseguiScriptToolStripMenuItem.Enabled = True
        End If
        ' GroupBox1 is enabled only for the duration of a compiled run and left disabled on every
        ' exit path that reaches here.
        GroupBox1.Enabled = False

        If Not UIPresent Then
            Me.Dispose()
        Else

        End If
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Flags are set first so a running loop would stop at its next check. Environment.Exit then
    ''' ends the process at once, so the loop and pending handlers never resume. With no script
    ''' object, the close simply proceeds.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        isClosing = True
        stopRequest = True

        If IsNothing(parametri.script) Then Exit Sub
        m_syntaxRichTextBox.Text = " public void main()  {}"
        System.Windows.Forms.Application.DoEvents()
        parametri.script = Nothing
        GC.Collect()
        System.Environment.Exit(0)
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_syntaxRichTextBox.Settings.Comment = "//"
        ' Each resource line is split on tabs. Entries are trimmed and blanks skipped, so stray
        ' whitespace never becomes a keyword.
        For Each s As String In Split(My.Resources.kwc, vbNewLine)
            For Each k As String In Split(s, vbTab)
                If k.Trim <> "" Then m_syntaxRichTextBox.Settings.Keywords.Add(k.Trim)
            Next
        Next

        m_syntaxRichTextBox.Settings.KeywordColor = Color.Blue
        m_syntaxRichTextBox.Settings.CommentColor = Color.Green
        m_syntaxRichTextBox.Settings.StringColor = Color.Gray
        m_syntaxRichTextBox.Settings.IntegerColor = Color.Red

        m_syntaxRichTextBox.Settings.EnableStrings = True
        m_syntaxRichTextBox.Settings.EnableIntegers = True
        m_syntaxRichTextBox.Settings.EnableComments = True

        ' Runs after all keywords and colours are set, so the first highlighting pass uses them.
        m_syntaxRichTextBox.CompileKeywords()
        m_syntaxRichTextBox.ProcessAllLines()
        ' Index 0 is the default run mode.
        ToolStripComboBoxMode.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Connection state drives the UI: connected shows firmware info, enables Run and uses a white
    ''' background; otherwise Run is disabled and the background is pale red (255,230,230).
    ''' </summary>
    Private Sub Button2_Click()

        parametri.HID.Connect()

        If parametri.HID.isAlive Then
            LabelStatus.Text = "Connesso ! " & parametri.HID.getFirmwareInfo()
            EseguiScriptToolStripMenuItem.Enabled = True
            Me.BackColor = Color.FromArgb(255, 255, 255)
        Else
            LabelStatus.Text = "Non connesso..."
            EseguiScriptToolStripMenuItem.Enabled = False
            Me.BackColor = Color.FromArgb(255, 230, 230)
        End If

    End Sub

    Private Sub Form1_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Gives parametri.HID a reference to this form before the first connect.
        parametri.HID.fMain = Me

        Dim ports() As String = SerialPort.GetPortNames
        ' The first port found is preselected; with no ports the list and text stay empty.
        If Not IsNothing(ports) AndAlso ports.Length > 0 Then
            For kk As Integer = 0 To UBound(ports)
                cmbPort.Items.Add(ports(kk))
            Next
            cmbPort.Text = CStr(cmbPort.Items(0))

        End If

        ' Set before Button2_Click so the log path exists before any run.
        fileLog = Path.Combine(My.Application.Info.DirectoryPath, "USB2HID.LOG")
        Button2_Click()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        parametri.script = Nothing
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_syntaxRichTextBox.ProcessAllLines()
    End Sub

    ''' <summary>
    ''' ReadExisting returns whatever is buffered, so one line of device output may arrive in
    ''' several chunks.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ReceivedText(SerialPort1.ReadExisting())
    End Sub
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, so the text is posted back to the UI
    ''' thread before touching txtSerial. The worker does not wait for it, so closing the port
    ''' from the UI thread cannot deadlock.
    ''' </summary>
    Private Sub ReceivedText(ByVal [text] As String)

        If Me.txtSerial.InvokeRequired Then
            Dim x As New SetTextCallback(AddressOf ReceivedText)
            Me.BeginInvoke(x, New Object() {(text)})
        Else
            Me.txtSerial.AppendText(text)
        End If
    End Sub
    ''' <summary>
    ''' Reopens the port at fixed 9600 baud, 8 data bits, no parity, 1 stop bit. It is closed first
    ''' because PortName cannot be changed on an open port.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If String.IsNullOrEmpty(cmbPort.Text) Then Return

        If SerialPort1.IsOpen Then SerialPort1.Close()

        SerialPort1.PortName = cmbPort.Text
        SerialPort1.BaudRate = 9600
        SerialPort1.Parity = Parity.None
        SerialPort1.StopBits = StopBits.One
        SerialPort1.DataBits = 8
        SerialPort1.Open()
    End Sub

    ''' <summary>
    ''' One-shot: disabled first so it runs once. The command line is "script,log,flag", e.g.
    ''' "C:\s\t.txt,C:\s\out.log,False" loads t.txt, logs to out.log, connects, runs and disposes
    ''' the form. Without a comma nothing happens.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim cmdLine As String = Command()
        Timer1.Enabled = False
        If cmdLine.Trim = "" Then Return
        If Not cmdLine.Contains(",") Then Return

        batchMode = True
        Dim args() As String = cmdLine.Split(","c)
        If File.Exists(args(0)) Then
            Try
                m_syntaxRichTextBox.Text = File.ReadAllText(args(0), Encoding.Default)
            Catch ex As Exception

            End Try
        End If
        ' Repaints so the loaded script is visible before a possibly long batch run.
        Me.Refresh()
        Try
            fileLog = args(1)
        Catch ex As Exception

        End Try
        ' A missing or non-boolean third field leaves UIPresent True, so the script is only
        ' loaded, not run.
        Try
            UIPresent = CBool(args(2))
        Catch ex As Exception

        End Try
        If Not UIPresent Then
            Button2_Click()
            Button1_Click()
        End If
    End Sub

    Private Sub cmbPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPort.SelectedIndexChanged

    End Sub

    Private Sub txtDebug_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDebug.TextChanged

    End Sub

    Private Sub Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Disabled before clearing, so each soft-button press gives one pulse of 1 that lasts one
    ''' timer interval; the other three buttons follow the same pattern.
    ''' </summary>
    Private Sub TimerBtn1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBtn1.Tick
        TimerBtn1.Enabled = False
        parametri.script.GlobalSet("Soft_Push_Button_1", CByte(0))
    End Sub

    Private Sub btnSoft1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoft1.Click
        parametri.script.GlobalSet("Soft_Push_Button_1", CByte(1))
        TimerBtn1.Enabled = True
    End Sub

    Private Sub btnSoft2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoft2.Click
        parametri.script.GlobalSet("Soft_Push_Button_2", CByte(1))
        TimerBtn2.Enabled = True
    End Sub

    Private Sub btnSoft3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoft3.Click
        parametri.script.GlobalSet("Soft_Push_Button_3", CByte(1))
        TimerBtn3.Enabled = True
    End Sub

    Private Sub btnSoft4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoft4.Click
        parametri.script.GlobalSet("Soft_Push_Button_4", CByte(1))
        TimerBtn4.Enabled = True
    End Sub

    Private Sub TimerBtn2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBtn2.Tick
        TimerBtn2.Enabled = False
        parametri.script.GlobalSet("Soft_Push_Button_2", CByte(0))
    End Sub

    Private Sub TimerBtn3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBtn3.Tick
        TimerBtn3.Enabled = False
        parametri.script.GlobalSet("Soft_Push_Button_3", CByte(0))
    End Sub


    Private Sub TimerBtn4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBtn4.Tick
        TimerBtn4.Enabled = False
        parametri.script.GlobalSet("Soft_Push_Button_4", CByte(0))
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Switches map to 1 when checked and 0 when not.
        parametri.script.GlobalSet("Soft_Switch_1", CByte(IIf(CheckBox1.Checked, 1, 0)))
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        parametri.script.GlobalSet("Soft_Switch_2", CByte(IIf(CheckBox2.Checked, 1, 0)))
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Convert.ToByte rounds halves to even (2.5 gives 2) and throws for values outside 0 to
        ' 255.
        parametri.script.GlobalSet("Soft_Value_1", Convert.ToByte(NumericUpDown1.Value))
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        parametri.script.GlobalSet("Soft_Value_2", Convert.ToByte(NumericUpDown2.Value))
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        stopRequest = True
    End Sub
    ''' <summary>
    ''' Set only after a successful load or Save As; plain Save depends on it.
    ''' </summary>
    Dim _fileName As String = ""
    Private Sub CaricaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaricaToolStripMenuItem.Click
        Dim tmp As String = ""
        Dim Open As New OpenFileDialog
        Open.Filter = "File di testo|*.txt"
        ' Cancelling leaves tmp empty, so the method returns without changes. A read failure is
        ' swallowed, leaving the editor, name and title as they were.
        If Open.ShowDialog = System.Windows.Forms.DialogResult.OK Then tmp = Open.FileName
        Open.Dispose()
        If tmp = "" Then Return
        Try
            m_syntaxRichTextBox.Text = System.IO.File.ReadAllText(tmp, System.Text.Encoding.Default)
            _fileName = tmp
            Me.Text = progName + " [" + Path.GetFileNameWithoutExtension(_fileName) + "]"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SalvaConNomeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaConNomeToolStripMenuItem.Click
        Dim tmp As String = ""
        Dim salva As New SaveFileDialog
        salva.Filter = "File di testo|*.txt"
        salva.OverwritePrompt = True
        If salva.ShowDialog = System.Windows.Forms.DialogResult.OK Then tmp = salva.FileName
        salva.Dispose()
        If tmp = "" Then Return
        Try
            ' The text is written beside the file first, so a failed write leaves the old file.
            System.IO.File.WriteAllText(tmp & ".tmp", m_syntaxRichTextBox.Text, System.Text.Encoding.Default)
            System.IO.File.Delete(tmp)
            System.IO.File.Move(tmp & ".tmp", tmp)
            _fileName = tmp
            Me.Text = progName + " [" + Path.GetFileNameWithoutExtension(_fileName) + "]"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore salvataggio")
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing unless a name is known and that file still exists; it never prompts. It uses
    ''' the same temp-file-then-replace order as Save As, and rewriting the title drops the "(*)"
    ''' mark.
    ''' </summary>
    Private Sub SalvaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaToolStripMenuItem.Click
        If _fileName = "" OrElse Not System.IO.File.Exists(_fileName) Then Return
        Try
            System.IO.File.WriteAllText(_fileName & ".tmp", m_syntaxRichTextBox.Text, System.Text.Encoding.Default)
            System.IO.File.Delete(_fileName)
            System.IO.File.Move(_fileName & ".tmp", _fileName)
            Me.Text = progName + " [" + Path.GetFileNameWithoutExtension(_fileName) + "]"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore salvataggio")
        End Try
    End Sub

    Private Sub m_syntaxRichTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles m_syntaxRichTextBox.KeyUp
        ' Any key, even navigation, marks the text modified; the check keeps the mark from
        ' repeating.
        If Not Me.Text.Contains("(*)") Then
            Me.Text = Me.Text & " (*)"
        End If

    End Sub

    Private Sub ConnettiUSBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnettiUSBToolStripMenuItem.Click
        Button2_Click()
    End Sub

    Private Sub EseguiScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EseguiScriptToolStripMenuItem.Click
        Button1_Click()
    End Sub

    ''' <summary>
    ''' Replaces the editor selection with the chosen snippet; entries starting with "==" are never
    ''' inserted.
    ''' </summary>
    Private Sub INSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INSToolStripMenuItem.Click
        If ToolStripComboBoxPicC.SelectedIndex < 0 Then Return
        If ToolStripComboBoxPicC.Text.StartsWith("==") = False Then
            m_syntaxRichTextBox.SelectedText = ToolStripComboBoxPicC.Text
        End If

    End Sub

    Private Sub STOPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STOPToolStripMenuItem.Click
        stopRequest = True

    End Sub

    Private Sub INFOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INFOToolStripMenuItem.Click

    End Sub

    Private Sub InformazioniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioniToolStripMenuItem.Click
        MsgBox("author@mail.example", MsgBoxStyle.Information, Me.Text)
    End Sub

    ''' <summary>
    ''' Opens the file with its shell association only if it exists; launch errors are ignored, as
    ''' in the other help items.
    ''' </summary>
    Private Sub ManualeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualeToolStripMenuItem.Click
        Dim docPath As String = My.Application.Info.DirectoryPath
        docPath = Path.Combine(docPath, "man")
        docPath = Path.Combine(docPath, "Manual.pdf")
        If File.Exists(docPath) Then
            Try
                System.Diagnostics.Process.Start(docPath)

            Catch ex As Exception

            End Try
        End If


    End Sub

    Private Sub ImpostazioniPWMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpostazioniPWMToolStripMenuItem.Click
        Dim docPath As String = My.Application.Info.DirectoryPath
        docPath = Path.Combine(docPath, "man")
        docPath = Path.Combine(docPath, "pwm_48M.pdf")
        If File.Exists(docPath) Then
            Try
                System.Diagnostics.Process.Start(docPath)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the samples folder itself rather than a file.
    ''' </summary>
    Private Sub EsempiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsempiToolStripMenuItem.Click
        Dim docPath As String = My.Application.Info.DirectoryPath
        docPath = Path.Combine(docPath, "man\samples")
        If Directory.Exists(docPath) Then
            Try
                System.Diagnostics.Process.Start(docPath)
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
