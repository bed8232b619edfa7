' Stand-in for the USBGenCom COM component and the PIC USB-HID board behind it (vendor &H2410,
' product &H1976). No board is rebuilt here: this plain board keeps TRISB, PORTB and two ADC
' readings, answers each 64-byte report and echoes byte 1 of any other command in reply byte 2.
' Settings (environment variables): USBGENCOM_UNPLUGGED=1 finds no board; USBGENCOM_AN0 and
' USBGENCOM_AN1 give the ADC counts; USBGENCOM_LOG=<file> appends every report as a hex line.
Namespace USBGenCom

    Public Interface USBDevice
        Property VendorID As Integer
        Property ProductID As Integer
        ReadOnly Property Collegato As Boolean
        Sub Connetti()
        Sub Invia(ByVal report() As Byte, ByRef ok As Boolean)
        Sub Leggi(ByRef reply() As Byte, ByRef ok As Boolean)
    End Interface

    Public Class USBDeviceClass
        Implements USBDevice

        Const BoardVendor As Integer = &H2410
        Const BoardProduct As Integer = &H1976
        Const Firmware As String = "USB-HID board stand-in 1.0"

        Private connected As Boolean
        Private trisB As Byte = &HFF
        Private portB As Byte
        Private answer(63) As Byte

        Public Property VendorID As Integer Implements USBDevice.VendorID
        Public Property ProductID As Integer Implements USBDevice.ProductID

        Public ReadOnly Property Collegato As Boolean Implements USBDevice.Collegato
            Get
                Return connected
            End Get
        End Property

        Public Sub Connetti() Implements USBDevice.Connetti
            connected = Environ("USBGENCOM_UNPLUGGED") <> "1" AndAlso
                VendorID = BoardVendor AndAlso ProductID = BoardProduct
        End Sub

        Public Sub Invia(ByVal report() As Byte, ByRef ok As Boolean) Implements USBDevice.Invia
            ok = connected
            If Not ok Then Return
            Dim logFile As String = Environ("USBGENCOM_LOG")
            If logFile <> "" Then
                File.AppendAllText(logFile, BitConverter.ToString(report, 0, 64).Replace("-", " ") & vbLf)
            End If
            answer = New Byte(63) {}
            answer(0) = report(0)
            answer(2) = report(1)
            Select Case report(0)
                Case 1
                    System.Text.Encoding.ASCII.GetBytes(Firmware).CopyTo(answer, 1)
                Case 2
                    trisB = trisB Or report(1)
                Case 3
                    trisB = trisB And report(1)
                Case 4
                    portB = report(1)
                Case 5
                    answer(2) = portB
                Case 6
                    PutWord(Adc("USBGENCOM_AN0"), 2)
                    PutWord(Adc("USBGENCOM_AN1"), 4)
                Case 7
                    portB = portB Or report(1)
                Case 8
                    portB = portB And report(1)
                Case 9
                    answer(3) = trisB
                    answer(4) = portB
                    PutWord(Adc("USBGENCOM_AN0"), 5)
                    PutWord(Adc("USBGENCOM_AN1"), 7)
            End Select
        End Sub

        Public Sub Leggi(ByRef reply() As Byte, ByRef ok As Boolean) Implements USBDevice.Leggi
            ok = connected
            If ok Then reply = CType(answer.Clone(), Byte())
        End Sub

        Private Shared Function Adc(ByVal setting As String) As Integer
            Dim value As Integer
            Integer.TryParse(Environ(setting), value)
            Return value
        End Function

        ' High byte first, as the board sends its ADC readings.
        Private Sub PutWord(ByVal value As Integer, ByVal index As Integer)
            answer(index) = CByte(value >> 8)
            answer(index + 1) = CByte(value And 255)
        End Sub

    End Class

End Namespace
