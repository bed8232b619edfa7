''' <summary>
''' Drives a USB HID device from the host by exchanging fixed 64-byte reports. HIDCommunicator owns
''' the device link and creates one helper object per peripheral group, each holding a back
''' reference to it. Each helper puts a command code in byte 0 and its arguments from byte 1 on,
''' sends the report through Send, then reads a 64-byte reply through Rec and takes a status or data
''' byte from index 2 onward. Read results go to the script engine through
''' parametri.script.GlobalSet under fixed names, and GetInfos also updates controls on fMain. Until
''' isAlive is true, Send and Rec return False without touching the device, so every command quietly
''' does nothing.
''' </summary>
Public Class HIDCommunicator

    ''' <summary>
    ''' Not assigned in this class, so the owner must set it before DEBUG, GetInfos or LOG run,
    ''' since those reach the form through it.
    ''' </summary>
    Public fMain As Form1

    ''' <summary>
    ''' Used only by getFirmwareInfo; it is cleared before each use so that no bytes from an earlier
    ''' request go out with the command.
    ''' </summary>
    Private buffer(63) As Byte
    ''' <summary>
    ''' Reset to False before each exchange, so a call skipped because the device is disconnected
    ''' still reports failure.
    ''' </summary>
    Private isOK As Boolean = False
    Private WithEvents UsbDevice As USBGenCom.USBDevice = New USBGenCom.USBDeviceClass

    Public I2C As HID_I2C
    Public SPI As HID_SPI
    Public MCU As HID_MCU
    Public ONEWIRE As HID_ONE_WIRE
    Public SERVO As HID_Servo
    Public PWM As HID_PWM
    Public OOK As HID_OOK

    Public LCD As HID_LCD
    Public METER As HID_METER


    ''' <summary>
    ''' Pumps pending UI messages, blocks the calling thread for about 50 ms, then pumps again so
    ''' the form stays responsive around the pause.
    ''' </summary>
    Public Sub DOEVENTS()
        Application.DoEvents()
        System.Threading.Thread.Sleep(50)
        Application.DoEvents()
    End Sub

    Public Function Input_Box(ByVal titolo)

        Return InputBox(titolo.ToString)
    End Function

    ''' <summary>
    ''' Forwards straight to the form, so fMain must already be set.
    ''' </summary>
    Public Sub DEBUG(ByVal Tag, ByVal Low)
        fMain.showDebug(Tag, Low)
    End Sub

    Private Sub ClearBuffer()
        For i = 0 To 63
            buffer(i) = 0
        Next

    End Sub
    ''' <summary>
    ''' Sets the device identifiers before any Connect call, then builds every peripheral helper
    ''' with this instance as its shared link.
    ''' </summary>
    Public Sub New()

        UsbDevice.VendorID = &H2410
        UsbDevice.ProductID = &H1976

        I2C = New HID_I2C(Me)
        SPI = New HID_SPI(Me)
        MCU = New HID_MCU(Me)
        ONEWIRE = New HID_ONE_WIRE(Me)

        SERVO = New HID_Servo(Me)
        PWM = New HID_PWM(Me)
        OOK = New HID_OOK(Me)
        LCD = New HID_LCD(Me)

        METER = New HID_METER(Me)

    End Sub

    Public Sub Connect()
        UsbDevice.Connetti()
    End Sub
    
    ''' <summary>
    ''' Every exchange method checks this first and skips the device call when it is False.
    ''' </summary>
    Public ReadOnly Property isAlive()
        Get
            Return UsbDevice.Collegato
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when the device is connected and the send call leaves isOK True.
    ''' </summary>
    Function Send(ByVal b() As Byte) As Boolean
        isOK = False
        If isAlive Then UsbDevice.Invia(b, isOK)
        Return isOK
    End Function

    ''' <summary>
    ''' The reply is read into the caller's array, which every helper sizes at 64 bytes; on a
    ''' disconnected device the array is left untouched and False is returned.
    ''' </summary>
    Function Rec(ByRef b() As Byte) As Boolean
        isOK = False
        If isAlive Then UsbDevice.Leggi(b, isOK)
        Return isOK
    End Function

    ''' <summary>
    ''' Sends command 1 with every other byte zero, then builds the reply text from bytes 1 to 63.
    ''' It returns an empty string when the device is disconnected or either transfer fails.
    ''' </summary>
    Function getFirmwareInfo() As String
        Dim ris As String = ""

        ClearBuffer()
        If isAlive Then
            buffer(0) = 1
            UsbDevice.Invia(buffer, isOK)
            If isOK Then
                Dim iBuffer(63) As Byte
                UsbDevice.Leggi(iBuffer, isOK)
                If isOK Then
                    ' Byte 0 of the reply is skipped, and zero bytes are dropped rather than
                    ' ending the text, so reply bytes "V", 0, "1" give "V1".
                    For n As Integer = 1 To 63
                        If iBuffer(n) <> 0 Then ris += Chr(iBuffer(n))
                    Next n
                End If
            End If
        End If
        Return ris

    End Function

End Class

#Region "I2C"
''' <summary>
''' Wraps the I2C bus commands; a transaction is Start, then any number of Wr and Rd calls, then
''' Stop.
''' </summary>
Public Class HID_I2C

    Private _comm As HIDCommunicator
    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    Public Sub I2C_Init(ByVal clock As Long)
        Dim iBuffer(63) As Byte
        iBuffer(0) = &H11
        _comm.Send(iBuffer)
    End Sub

    ''' <summary>
    ''' Returns the reply byte at index 2, or 255 when the send or the receive fails, so callers can
    ''' tell a transfer failure from a device answer.
    ''' </summary>
    Public Function I2C_Start()
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        Dim acknowledge As Integer = &HFF


        iBuffer(0) = &H12
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then
                acknowledge = oBuffer(2)
            End If
        End If
        Return acknowledge
    End Function

    ''' <summary>
    ''' Byte 1 carries the ack flag for the read; the byte read comes back at index 2 of the reply.
    ''' </summary>
    Public Sub I2C_Rd(ByVal ack)

        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        Dim retVal As Byte = 0


        iBuffer(0) = &H14
        iBuffer(1) = ack
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If
        ' Published even on failure, when it holds 0, so scripts cannot tell a failed read from a
        ' read of 0.
        parametri.script.GlobalSet("I2C_retVal", retVal)
    End Sub

    ''' <summary>
    ''' The data value goes into byte 1 and must fit 0..255, or the conversion throws.
    ''' </summary>
    Public Sub I2C_Wr(ByVal data)

        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        Dim retVal As Byte = 0


        iBuffer(0) = &H15
        iBuffer(1) = data
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then
                retVal = oBuffer(2)
            End If
        End If
    End Sub

    Public Sub I2C_Stop()
        Dim iBuffer(63) As Byte
        iBuffer(0) = &H16
        _comm.Send(iBuffer)
    End Sub

End Class
#End Region

#Region "SPI"
''' <summary>
''' Wraps SPI transfers; each call carries the data byte in byte 1 and the chip-select value in byte
''' 2.
''' </summary>
Public Class HID_SPI

    Private _comm As HIDCommunicator
    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    Public Sub SPI_Wr(ByVal data, ByVal cs)

        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        Dim retVal As Byte = 0

        iBuffer(0) = &H21
        iBuffer(1) = data
        iBuffer(2) = cs
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then
                retVal = oBuffer(2)
            End If
        End If
    End Sub

    Public Sub SPI_Rd(ByVal data, ByVal cs)

        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        Dim retVal As Byte = 0

        iBuffer(0) = &H22
        iBuffer(1) = data
        iBuffer(2) = cs
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If
        ' Holds the reply byte at index 2, or 0 when the exchange failed.
        parametri.script.GlobalSet("SPI_retVal", retVal)
    End Sub

End Class

#End Region

''' <summary>
''' Controls port B pins and the analog inputs, and mirrors their state into script globals and form
''' controls.
''' </summary>
Public Class HID_MCU

    Private _comm As HIDCommunicator
    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

#Region "PORTB"
    ''' <summary>
    ''' Sends the whole 8-bit output pattern in byte 1; a value outside 0..255 throws when assigned
    ''' to va.
    ''' </summary>
    Public Sub PORTB_Set(ByVal value)
        Dim va As Byte = value
        Dim ris As Integer
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H4
        iBuffer(1) = CInt(value)
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then
                ris = oBuffer(2)
            End If
        End If

    End Sub
    Public Sub PORTB_Get()
        Dim ris As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H5
        Application.DoEvents()
        If _comm.Send(iBuffer) Then
            Application.DoEvents()
            ' Short pause between send and receive before the reply is read.
            System.Threading.Thread.Sleep(1)
            If _comm.Rec(oBuffer) Then
                ris = oBuffer(2)
            End If
        End If
        parametri.script.GlobalSet("PORTB_value", ris)
    End Sub

    Public Sub Get_Debug()
        Dim ris As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H33
      
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then
                ris = oBuffer(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requests a status snapshot and publishes the port B direction, the port B value and both
    ''' analog readings. It then repaints eight pin panels and labels on fMain and shows the analog
    ''' counts and voltages; nothing is published or repainted if either transfer fails.
    ''' </summary>
    Public Sub GetInfos()
        Dim ris As Byte = 0
        Dim portb_value As Byte = 0
        Dim portb_dir As Byte = 0

        Dim an0_val As UInt16 = 0
        Dim an1_val As UInt16 = 0

        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H9

        ' Called on the form before the request.
        Form1.getUiValues()

        Application.DoEvents()

        If _comm.Send(iBuffer) Then
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
            If _comm.Rec(oBuffer) Then
                ris = oBuffer(2)

                ' Reply layout: byte 3 is the direction mask, byte 4 the pin levels, bytes 5-6 and
                ' 7-8 the two analog counts, high byte first.
                portb_value = oBuffer(4)
                portb_dir = oBuffer(3)
                parametri.script.GlobalSet("TRISB_value", portb_dir)
                parametri.script.GlobalSet("PORTB_value", portb_value)

                ' Example: bytes 5 = 3 and 6 = 255 give 3 * 256 + 255 = 1023.
                an0_val = oBuffer(5) * 256 + oBuffer(6)
                an1_val = oBuffer(7) * 256 + oBuffer(8)
                parametri.script.GlobalSet("AN0_value", an0_val)
                parametri.script.GlobalSet("AN1_value", an1_val)

                ' set pannelli
                Dim z As Integer
                Dim th As Byte
                Dim p As Panel
                Dim l As Label
                For z = 0 To 7
                    ' Bit mask for pin z: z = 3 gives 8, so pin 3 is tested by (value And 8) = 8.
                    th = Math.Pow(2, z)
                    ' Controls are looked up by name, so the form must have PanelB0..PanelB7 and
                    ' PortB_0_dir..PortB_7_dir at its top level, or p or l is Nothing and the next
                    ' access throws.
                    p = _comm.fMain.Controls("PanelB" & z)
                    If (portb_value And th) = th Then
                        p.BackColor = Color.Red
                    Else
                        p.BackColor = Color.Blue
                    End If
                    l = _comm.fMain.Controls("PortB_" & z & "_dir")
                    If (portb_dir And th) = th Then
                        l.Text = "I"
                    Else
                        l.Text = "O"
                    End If
                Next

                _comm.fMain.AN0_ADC.Text = CStr(an0_val)
                _comm.fMain.AN1_ADC.Text = CStr(an1_val)
                ' Scales the count by a fixed factor and appends "v"; a count of 1023 gives 5v,
                ' and 512 gives about 2.5v.
                _comm.fMain.AN0_V.Text = CStr(0.004887585532746823 * an0_val) & "v"
                _comm.fMain.AN1_V.Text = CStr(0.004887585532746823 * an1_val) & "v"

            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends a one-bit mask for the pin, so PinNo must be 0..7: 3 gives 8, and 8 gives 256, which
    ''' overflows the byte.
    ''' </summary>
    Public Sub PORTB_Pin_Set(ByVal PinNo)
        Dim PN As Byte = PinNo
        Dim ris As Integer
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H7
        iBuffer(1) = Math.Pow(2, PN)
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : ris = oBuffer(2) : End If
        End If

    End Sub
    Public Sub PORTB_Pin_Clear(ByVal PinNo)
        Dim PN As Byte = PinNo
        Dim ris As Integer
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H8
        iBuffer(1) = Math.Pow(2, PN)
        ' Inverts the mask so only the target bit is 0: pin 3 gives Not 8 = 247.
        iBuffer(1) = Not (iBuffer(1))
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : ris = oBuffer(2) : End If
        End If

    End Sub
    Public Sub PORTB_Pin_Input(ByVal PinNo)
        Dim PN As Byte = PinNo
        Dim ris As Integer
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H2
        iBuffer(1) = Math.Pow(2, PN)
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : ris = oBuffer(2) : End If
        End If

    End Sub
    ''' <summary>
    ''' Like PORTB_Pin_Clear, this sends the inverted mask, while PORTB_Pin_Input sends the plain
    ''' one.
    ''' </summary>
    Public Sub PORTB_Pin_Output(ByVal PinNo)
        Dim PN As Byte = PinNo
        Dim ris As Byte
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H3
        iBuffer(1) = Math.Pow(2, PN)
        iBuffer(1) = Not (iBuffer(1))
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : ris = oBuffer(2) : End If
        End If

    End Sub

#End Region

#Region "PORTA"
    ''' <summary>
    ''' Reads both analog channels in one exchange and publishes them; both are published as 0 if
    ''' the exchange fails.
    ''' </summary>
    Public Sub PORTA_GetADCs()
        Dim ris As UInt16 = 0
        Dim an1 As UInt16 = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H6
        Application.DoEvents()
        If _comm.Send(iBuffer) Then
            Application.DoEvents()
            System.Threading.Thread.Sleep(5)
            If _comm.Rec(oBuffer) Then
                ' This reply puts the counts at bytes 2-3 and 4-5, high byte first, one position
                ' earlier than the GetInfos reply.
                ris = oBuffer(2) * 256 + oBuffer(3)
                an1 = oBuffer(4) * 256 + oBuffer(5)
            End If
        End If
        parametri.script.GlobalSet("AN0_value", ris)
        parametri.script.GlobalSet("AN1_value", an1)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A Nothing value converts to Nothing and is replaced by "", so writeLOG always gets a string.
    ''' </summary>
    Public Sub LOG(ByVal valore)

        Dim testo As String = CType(valore, String)
        If String.IsNullOrEmpty(testo) Then testo = ""
        _comm.fMain.writeLOG(testo)

    End Sub

#End Region

End Class


''' <summary>
''' Wraps 1-Wire commands: Ow_Reset publishes the reset reply as OW_resetVal, and Ow_Read publishes
''' the byte read as OW_retVal.
''' </summary>
Public Class HID_ONE_WIRE

    Private _comm As HIDCommunicator
    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    Public Sub Ow_Write(ByVal data)
        Dim retVal As Byte = 0

        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H42
        iBuffer(1) = data
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then
                retVal = oBuffer(2)
            End If
        End If
    End Sub

    Public Sub Ow_Read()
        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H43
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then
                retVal = oBuffer(2)
            End If
        End If
        parametri.script.GlobalSet("OW_retVal", retVal)
    End Sub

    Public Sub Ow_Reset()
        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H41
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then
                retVal = oBuffer(2)
            End If
        End If
        parametri.script.GlobalSet("OW_resetVal", retVal)
    End Sub
End Class

#Region "PWM"
''' <summary>
''' Configures and runs the PWM output, either from a fixed frequency table or from raw register
''' values.
''' </summary>
Public Class HID_PWM

    Private _comm As HIDCommunicator
    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    ''' <summary>
    ''' Sends the four register values as given in bytes 1-4; each must fit 0..255.
    ''' </summary>
    Public Sub Pwm_Init_Ex(ByVal PR2, ByVal T2CON, ByVal CCPR1L, ByVal CCP1CON)

        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H65
        iBuffer(1) = PR2
        iBuffer(2) = T2CON
        iBuffer(3) = CCPR1L
        iBuffer(4) = CCP1CON
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

    Public Sub Pwm_Init(ByVal freqK)

        Dim quale As Byte
        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte

        ' Maps a frequency to a table index 1..14; any other value leaves quale at 0, and 0 is
        ' sent as the index.
        Select Case CInt(freqK)
            Case 3
                quale = 1
            Case 5
                quale = 2
            Case 10
                quale = 3
            Case 15
                quale = 4
            Case 20
                quale = 5
            Case 30
                quale = 6
            Case 48
                quale = 7
            Case 50
                quale = 8
            Case 100
                quale = 9
            Case 150
                quale = 10
            Case 200
                quale = 11
            Case 400
                quale = 12
            Case 500
                quale = 13
            Case 1000
                quale = 14
        End Select

        iBuffer(0) = &H61
        iBuffer(1) = quale
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

    Public Sub Pwm_Change_Duty(ByVal dc)
        ' Converts a percentage to a 0..255 duty byte: 100 gives 255, and 50 gives 127.5, which
        ' rounds to 128 when stored in byte 1.
        Dim value As Double = CType(dc, Byte) * 255 / 100

        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H62
        iBuffer(1) = value
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

    Public Sub Pwm_Start()

        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H63
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

    Public Sub Pwm_Stop()

        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H64
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

End Class
#End Region

#Region "SERVO"
''' <summary>
''' Turns angles into servo pulse times through a linear map set by the four fields below.
''' </summary>
Public Class HID_Servo

    Private _comm As HIDCommunicator

    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    ''' <summary>
    ''' Default map: -90..90 degrees onto 1000..2000 microseconds; Servo_Set replaces all four
    ''' values.
    ''' </summary>
    Dim angMin As Integer = -90
    Dim angMax As Integer = 90
    Dim tMin_us As Integer = 1000
    Dim tMax_us As Integer = 2000

    Public Sub Servo_Init()

        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H51

        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

    Public Sub Servo_Stop()

        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H53
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If


    End Sub

    Public Sub Servo_Set(ByVal _angMin, ByVal _angMax, ByVal _tmin, ByVal _tMax)
        angMax = CInt(_angMax)
        angMin = CInt(_angMin)
        tMin_us = CInt(_tmin)
        tMax_us = CInt(_tMax)
    End Sub

    ''' <summary>
    ''' Maps the angle linearly into the time range and passes a tenth of the result to
    ''' Servo_RawTime. With the defaults, 0 degrees gives s = 1000/180 and r = (s * 90 + 1000) / 10
    ''' = 150. angMin and angMax must differ, because their difference is the divisor.
    ''' </summary>
    Public Sub Servo_Angle(ByVal data)

        Dim ang As Integer = CInt(data)
        Dim ang_us As Integer
        Dim s As Single
        Dim r As Integer

        Dim t As Integer = Math.Abs(tMax_us - tMin_us)
        Dim a As Integer = Math.Abs(angMax - angMin)
        ang_us = ang - angMin
        s = t / a
        r = ((s * (ang_us) + tMin_us) / 10)
        Servo_RawTime(r)

    End Sub

    ''' <summary>
    ''' The value must fit 0..255 for CByte. It becomes 65536 minus value * 120: 150 gives 47536,
    ''' sent as high byte 185 and low byte 176.
    ''' </summary>
    Public Sub Servo_RawTime(ByVal data)

        Dim retVal As Byte = 0
        Dim tempoServo As Integer
        tempoServo = CByte(data)
        tempoServo = 65536 - (tempoServo * 10 * 12)
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H52
        iBuffer(1) = 0                   'period parziale
        iBuffer(2) = CByte(tempoServo >> 8)
        iBuffer(3) = tempoServo And 255
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If


    End Sub

End Class
#End Region

#Region "OOK"
''' <summary>
''' Sends on-off keyed bit patterns; OOK_Init_Ex passes four raw register values the same way as
''' Pwm_Init_Ex.
''' </summary>
Public Class HID_OOK
    Private _comm As HIDCommunicator

    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    Public Sub OOK_Init_Ex(ByVal PR2, ByVal T2CON, ByVal CCPR1L, ByVal CCP1CON)

        Dim retVal As Byte = 0
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H71
        iBuffer(1) = PR2
        iBuffer(2) = T2CON
        iBuffer(3) = CCPR1L
        iBuffer(4) = CCP1CON
        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

    Public Sub OOK_Send(ByVal tBit100us, ByVal ar)

        Dim retVal As Byte = 0
        Dim arr As ArrayList
        ' ar must be convertible to an ArrayList; an empty list sends a count of 0 and no pattern
        ' bytes.
        arr = ar
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H72
        ' Only the first 32 elements are copied, starting at byte 3, and byte 1 holds how many
        ' were copied. Each element must fit 0..255.
        iBuffer(2) = tBit100us
        Dim n As Integer = arr.Count
        If n > 32 Then n = 32
        iBuffer(1) = n
        For i = 0 To n - 1
            iBuffer(3 + i) = arr(i)
        Next

        If (_comm.Send(iBuffer)) Then
            If (_comm.Rec(oBuffer)) Then : retVal = oBuffer(2) : End If
        End If

    End Sub

End Class
#End Region

#Region "METER"
''' <summary>
''' Wraps the measurement commands; only the reply bytes are read back, and none of them are
''' published.
''' </summary>
Public Class HID_METER
    Private _comm As HIDCommunicator

    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    Public Sub Meter_Start()
        Dim retVal As Integer = &HFF
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H91
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : retVal = oBuffer(2) : End If
        End If
    End Sub

    ''' <summary>
    ''' The reply carries four more bytes at indexes 3 to 6 after the status byte.
    ''' </summary>
    Public Sub Meter_Stop()
        Dim retVal As Integer = &HFF
        Dim tl As Integer = &HFF
        Dim th As Integer = &HFF
        Dim fl As Integer = &HFF
        Dim fh As Integer = &HFF
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H92
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then
                retVal = oBuffer(2)
                tl = oBuffer(3)
                th = oBuffer(4)
                fl = oBuffer(5)
                fh = oBuffer(6)
            End If
        End If
    End Sub

    Public Sub Meter_ReadFreq()
        Dim retVal As Integer = &HFF
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H93
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : retVal = oBuffer(2) : End If
        End If
    End Sub

    Public Sub Meter_GetFreq()
        Dim retVal As Integer = &HFF
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H94
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : retVal = oBuffer(2) : End If
        End If
    End Sub

End Class
#End Region

#Region "LCD"
''' <summary>
''' Writes to a character display one cell per exchange.
''' </summary>
Public Class HID_LCD

    Private _comm As HIDCommunicator

    Public Sub New(ByVal communicator As HIDCommunicator)
        _comm = communicator
    End Sub

    Public Sub LCD_Init()
        Dim retVal As Integer = &HFF
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H81
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : retVal = oBuffer(2) : End If
        End If
    End Sub

    Public Sub LCD_Clear()
        Dim retVal As Integer = &HFF
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H82
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : retVal = oBuffer(2) : End If
        End If
    End Sub
    ''' <summary>
    ''' Writes each character in its own LCD_Char exchange at columns c, c+1 and so on; "AB" at
    ''' column 3 writes columns 3 and 4. Null or empty text sends nothing.
    ''' </summary>
    Public Sub LCD_String(ByVal r, ByVal c, ByVal Stringa)
        Dim testo As String = CType(Stringa, String)
        If String.IsNullOrEmpty(testo) Then
            Exit Sub
        End If

        Dim it As Integer = 0
        For i As Integer = c To c + testo.Length - 1
            LCD_Char(r, i, testo(it))
            it += 1
        Next

    End Sub

    ''' <summary>
    ''' Row, column and the character code go into bytes 1-3, and each must fit a byte.
    ''' </summary>
    Public Sub LCD_Char(ByVal r, ByVal c, ByVal car)
        Dim retVal As Integer = &HFF
        Dim iBuffer(63) As Byte
        Dim oBuffer(63) As Byte
        iBuffer(0) = &H83
        iBuffer(1) = r
        iBuffer(2) = c
        iBuffer(3) = Asc(car)
        If _comm.Send(iBuffer) Then
            If _comm.Rec(oBuffer) Then : retVal = oBuffer(2) : End If
        End If
    End Sub

End Class

#End Region
