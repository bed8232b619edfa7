Imports System.Threading
Imports PICCUSB

''' <summary>
''' Starts the program the way its application class does (caricaParametri, then the default
''' Form1 shown), all on one UI thread that the tests share, with the board stand-in's settings
''' and report log set for each test.
''' </summary>
Friend Class Program
    Inherits PICCUSB.My.MyApplication

    Private Shared uiThread As Control
    Public Shared ReadOnly LogFile As String = Path.Combine(Path.GetTempPath(), "piccusb-tests-usb.log")

    ''' <summary>Runs body on the UI thread with a freshly started program.</summary>
    Shared Sub Open(ByVal body As Action(Of Form1), Optional ByVal unplugged As Boolean = False)
        If uiThread Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    uiThread = New Control
                                    uiThread.CreateControl()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ready.WaitOne()
        End If
        Unplug(unplugged)
        Dim failure As Exception = Nothing
        uiThread.Invoke(Sub()
                            Try
                                PICCUSB.My.MyProject.Forms.Form1 = Nothing
                                Dim app As New Program
                                app.OnCreateMainForm()
                                app.MainForm.Show()
                                Application.DoEvents()
                                File.Delete(LogFile)
                                Environment.SetEnvironmentVariable("USBGENCOM_LOG", LogFile)
                                body(CType(app.MainForm, Form1))
                            Catch ex As Exception
                                failure = ex
                            End Try
                        End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Shared Sub Unplug(ByVal unplugged As Boolean)
        Environment.SetEnvironmentVariable("USBGENCOM_UNPLUGGED", If(unplugged, "1", Nothing))
    End Sub

    ''' <summary>The reports the board received since the program was shown, each cut to its first bytes, in hex.</summary>
    Shared Function Sent(ByVal bytes As Integer) As String()
        If Not File.Exists(LogFile) Then Return {}
        Return File.ReadAllLines(LogFile).Select(Function(l) l.Substring(0, bytes * 3 - 1)).ToArray()
    End Function

    ''' <summary>Types the script into the editor and runs it with "Esegui Script".</summary>
    Shared Sub RunScript(ByVal f As Form1, ByVal script As String)
        f.m_syntaxRichTextBox.Text = script
        f.EseguiScriptToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>Runs main's body as a script and returns the reports it sent.</summary>
    Shared Function Sends(ByVal body As String, ByVal bytes As Integer) As String()
        Dim reports As String() = Nothing
        Open(Sub(f)
                 RunScript(f, "public void main() { " & body & " }")
                 reports = Sent(bytes)
             End Sub)
        Return reports
    End Function

    ''' <summary>After ms, and every 50 ms until it returns True, runs step on the UI thread.</summary>
    Shared Sub Later(ByVal ms As Integer, ByVal [step] As Func(Of Boolean))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = ms}
        AddHandler timer.Tick, Sub()
                                   timer.Interval = 50
                                   If [step]() Then timer.Dispose()
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next dialog box that opens over the form (closes it when answer is Nothing) and
    ''' gives back its caption and message.
    ''' </summary>
    Shared Function AnswerDialog(Optional ByVal answer As Action(Of Form) = Nothing) As Func(Of String)
        Dim seen As String = Nothing
        Later(100, Function()
                       Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(d) Not TypeOf d Is Form1)
                       If box Is Nothing Then Return False
                       Dim message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       seen = box.Text & "|" & If(message Is Nothing, "", CStr(message.GetValue(box)))
                       If answer Is Nothing Then box.Close() Else answer(box)
                       Return True
                   End Function)
        Return Function() seen
    End Function

    ''' <summary>Fills a dialog's text or file name box and presses its OK, Open or Save button.</summary>
    Shared Sub Accept(ByVal d As Form, ByVal value As String)
        d.Controls.Cast(Of Control).First(Function(c) TypeOf c Is TextBox OrElse
            (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = value
        d.Controls.OfType(Of Button).First(Function(b) {"OK", "Open", "Save"}.Contains(b.Text)).PerformClick()
    End Sub

End Class
