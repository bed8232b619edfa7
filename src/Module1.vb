' Holds the program's one shared settings object and builds the script engine that scripts run in.
' caricaParametri creates the Tparametri instance and its HIDCommunicator first, then calls
' resetScript. resetScript creates a new ScriptEngine, adds assemblies and imported namespaces,
' and declares the global variables. It then hands objects taken from parametri.HID to
' SetMemberFunction, each with a member name, so scripts can call them by those names. Because of
' this, HID must be set before resetScript runs, and calling resetScript again gives a fresh
' engine with the same bindings. BCD_to_Int is a separate helper for number conversion.
Imports NanoScript

Module Module1

    ''' <summary>
    ''' Shared by every caller of this module and assigned only by caricaParametri, so it stays
    ''' Nothing until that runs.
    ''' </summary>
    Public parametri As Tparametri

    ''' <summary>
    ''' Can be called again at any time to throw away the current engine and anything scripts stored
    ''' in it, then rebuild the same setup.
    ''' </summary>
    Sub resetScript()
        ' A new engine keeps none of the old engine's globals or bindings, so every registration
        ' below has to be repeated here.
        parametri.script = New ScriptEngine
        ' Adds assemblies that scripts can draw on, so code such as message boxes or drawing types
        ' can compile inside scripts.
        parametri.script.References("System.Drawing.dll")
        parametri.script.References("System.Windows.Forms.dll")
        parametri.script.Using("System")
        parametri.script.Using("System.Windows")
        parametri.script.Using("System.Windows.Forms")
        parametri.script.Using("System.Threading")
        ' These three member names are bound on HID itself, while the later ones are bound on
        ' objects reached through HID's properties.
        parametri.script.SetMemberFunction(parametri.HID, "Input_Box")
        parametri.script.SetMemberFunction(parametri.HID, "DEBUG")
        parametri.script.SetMemberFunction(parametri.HID, "DOEVENTS")
        ' ------------------------------------------------------------
        ' Variabili PICC xml linked
        ' ------------------------------------------------------------
        parametri.script.DeclareGlobal("I2C_retVal", GetType(Byte), New Byte)
        ' Each global is declared with a type and an initial value, so scripts start from a
        ' defined value rather than an undeclared name.
        parametri.script.DeclareGlobal("SPI_retVal", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("OW_retVal", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("OW_resetVal", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("TRISB_value", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("PORTB_value", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("AN0_value", GetType(UInt16), New Byte)
        parametri.script.DeclareGlobal("AN1_value", GetType(UInt16), New Byte)
        parametri.script.DeclareGlobal("Soft_Push_Button_1", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("Soft_Push_Button_2", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("Soft_Push_Button_3", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("Soft_Push_Button_4", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("Soft_Switch_1", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("Soft_Switch_2", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("Soft_Value_1", GetType(Byte), New Byte)
        parametri.script.DeclareGlobal("Soft_Value_2", GetType(Byte), New Byte)
        ' From here on, each call reads a property of parametri.HID, so HID must not be Nothing
        ' when resetScript runs.
        parametri.script.SetMemberFunction(parametri.HID.I2C, "I2C_Init")
        parametri.script.SetMemberFunction(parametri.HID.I2C, "I2C_Start")
        parametri.script.SetMemberFunction(parametri.HID.I2C, "I2C_Rd")
        parametri.script.SetMemberFunction(parametri.HID.I2C, "I2C_Wr")
        parametri.script.SetMemberFunction(parametri.HID.I2C, "I2C_Stop")
        parametri.script.SetMemberFunction(parametri.HID.SPI, "SPI_Wr")
        parametri.script.SetMemberFunction(parametri.HID.SPI, "SPI_Rd")
        parametri.script.SetMemberFunction(parametri.HID.ONEWIRE, "Ow_Write")
        parametri.script.SetMemberFunction(parametri.HID.ONEWIRE, "Ow_Read")
        parametri.script.SetMemberFunction(parametri.HID.ONEWIRE, "Ow_Reset")
        parametri.script.SetMemberFunction(parametri.HID.SERVO, "Servo_Init")
        parametri.script.SetMemberFunction(parametri.HID.SERVO, "Servo_Stop")
        parametri.script.SetMemberFunction(parametri.HID.SERVO, "Servo_RawTime")
        parametri.script.SetMemberFunction(parametri.HID.SERVO, "Servo_Set")
        parametri.script.SetMemberFunction(parametri.HID.SERVO, "Servo_Angle")
        parametri.script.SetMemberFunction(parametri.HID.PWM, "Pwm_Init")
        parametri.script.SetMemberFunction(parametri.HID.PWM, "Pwm_Change_Duty")
        parametri.script.SetMemberFunction(parametri.HID.PWM, "Pwm_Start")
        parametri.script.SetMemberFunction(parametri.HID.PWM, "Pwm_Stop")
        parametri.script.SetMemberFunction(parametri.HID.PWM, "Pwm_Init_Ex")
        parametri.script.SetMemberFunction(parametri.HID.OOK, "OOK_Init_Ex")
        parametri.script.SetMemberFunction(parametri.HID.OOK, "OOK_Send")
        parametri.script.SetMemberFunction(parametri.HID.LCD, "LCD_Init")
        parametri.script.SetMemberFunction(parametri.HID.LCD, "LCD_Clear")
        parametri.script.SetMemberFunction(parametri.HID.LCD, "LCD_Char")
        parametri.script.SetMemberFunction(parametri.HID.LCD, "LCD_String")
        parametri.script.SetMemberFunction(parametri.HID.METER, "Meter_Start")
        parametri.script.SetMemberFunction(parametri.HID.METER, "Meter_Stop")
        parametri.script.SetMemberFunction(parametri.HID.METER, "Meter_ReadFreq")
        parametri.script.SetMemberFunction(parametri.HID.METER, "Meter_GetFreq")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "PORTB_Set")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "PORTB_Get")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "PORTB_Pin_Input")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "PORTB_Pin_Set")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "PORTB_Pin_Clear")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "PORTB_Pin_Output")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "PORTA_GetADCs")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "GetInfos")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "Get_Debug")
        parametri.script.SetMemberFunction(parametri.HID.MCU, "LOG")

        ' Clears the stop flag so that after a reset no stop request is left over from before.
        parametri.stopRequest = False
    End Sub

    Sub caricaParametri()
        ' Replaces any earlier instance; the new one starts with stopRequest False and both HID
        ' and script set to Nothing.
        parametri = New Tparametri
        ' Must be set before resetScript, because the bindings there read HID and its properties.
        parametri.HID = New HIDCommunicator
        resetScript()
    End Sub

    ' converte due parole di 8 bit (2x byte) in una parola di 16 bit
    Function BCD_to_Int(ByVal Low As Integer, ByVal High As Integer) As Integer
        ' Formats each part as two hex digits, joins them, then parses the text as a decimal
        ' number. For example, High=&H12 and Low=&H34 give "1234", which becomes 1234. Any
        ' hex digit A-F in either part makes Convert.ToInt32 throw a FormatException.
        Return Convert.ToInt32(High.ToString("X2") & Low.ToString("X2"))
    End Function

    ''' <summary>
    ''' Plain holder for the state that the module shares, with no behaviour of its own.
    ''' </summary>
    Public Class Tparametri
        Public HID As HIDCommunicator
        ''' <summary>
        ''' Replaced on every resetScript call, so any reference kept from before a reset points to
        ''' the old engine.
        ''' </summary>
        Public script As NanoScript.ScriptEngine
        ''' <summary>
        ''' A plain Boolean flag; nothing in this module sets it to True.
        ''' </summary>
        Public stopRequest As Boolean = False
    End Class

End Module
