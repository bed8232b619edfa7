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
    Public Shared LogFile As String = Path.Combine(Path.GetTempPath(), "piccusb-tests-usb.log")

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
        Environment.SetEnvironmentVariable("USBGENCOM_UNPLUGGED", If(unplugged, "1", Nothing))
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

    ''' <summary>The reports the board received since the program started, one byte array each.</summary>
    Shared Function Sent() As List(Of Byte())
        If Not File.Exists(LogFile) Then Return New List(Of Byte())
        Return File.ReadAllLines(LogFile).Select(Function(l) l.Split(" "c).Select(Function(h) Convert.ToByte(h, 16)).ToArray()).ToList()
    End Function

    ''' <summary>Types the script into the editor and runs it with "Esegui Script".</summary>
    Shared Sub RunScript(ByVal f As Form1, ByVal script As String)
        f.m_syntaxRichTextBox.Text = script
        f.EseguiScriptToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>After ms, and every 50 ms until it returns True, runs step on the UI thread.</summary>
    Shared Sub Later(ByVal ms As Integer, ByVal [step] As Func(Of Boolean))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = ms}
        AddHandler timer.Tick, Sub()
                                   timer.Interval = 50
                                   If [step]() Then timer.Dispose()
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Closes the next dialog box that opens over the form and returns its caption and text.</summary>
    Shared Function AnswerDialog(ByVal answer As Action(Of Form)) As Func(Of String)
        Dim seen As String = Nothing
        Later(100, Function()
                       Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(d) Not TypeOf d Is Form1)
                       If box Is Nothing Then Return False
                       Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       seen = box.Text & "|" & If(text Is Nothing, "", CStr(text.GetValue(box)))
                       answer(box)
                       Return True
                   End Function)
        Return Function() seen
    End Function

End Class
