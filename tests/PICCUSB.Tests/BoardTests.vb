Public Class BoardTests

    <Fact>
    Sub PORTB_pins_send_plain_masks_to_set_and_input_and_inverted_ones_to_clear_and_output()
        Environment.SetEnvironmentVariable("USBGENCOM_AN1", "512")
        Program.Open(Sub(f)
                         Program.RunScript(f, "public void main() { PORTB_Pin_Input(3); PORTB_Pin_Output(3); PORTB_Pin_Set(7); PORTB_Pin_Clear(0); " &
                                           "PORTB_Get(); DEBUG(""B"", PORTB_value); PORTA_GetADCs(); DEBUG(""A"", AN1_value); }")
                         Assert.Equal({"02 08", "03 F7", "07 80", "08 FE", "05 00", "06 00"}, Program.Sent(2))
                         ' The later DEBUG is expected on the first line of txtDebug.
                         Assert.Equal("A" & vbTab & "512d" & vbTab & " (0x200)", f.txtDebug.Lines(0))
                         Assert.Equal("B" & vbTab & "128d" & vbTab & " (0x80)", f.txtDebug.Lines(1))
                     End Sub)
    End Sub

    <Fact>
    Sub GetInfos_paints_the_pins_and_shows_the_ADCs()
        Environment.SetEnvironmentVariable("USBGENCOM_AN0", "1023")
        Environment.SetEnvironmentVariable("USBGENCOM_AN1", "512")
        Program.Open(Sub(f)
                         Program.RunScript(f, "public void main() { PORTB_Pin_Output(0); PORTB_Set(0x81); GetInfos(); DEBUG(""T"", TRISB_value); }")
                         ' Bits 0 and 7 of 81 are high and show red. Bit 1 is low and shows blue.
                         Assert.Equal(Color.Red, f.PanelB0.BackColor)
                         Assert.Equal(Color.Blue, f.PanelB1.BackColor)
                         Assert.Equal(Color.Red, f.PanelB7.BackColor)
                         Assert.Equal("O", f.PortB_0_dir.Text)
                         Assert.Equal("I", f.PortB_1_dir.Text)
                         Assert.Equal("1023", f.AN0_ADC.Text)
                         Assert.Equal("512", f.AN1_ADC.Text)
                         ' 1023 counts reads as 5v, and 512 as a value starting 2.50.
                         Assert.Equal("5v", f.AN0_V.Text)
                         Assert.StartsWith("2.50", f.AN1_V.Text)
                         Assert.Equal("T" & vbTab & "254d" & vbTab & " (0xFE)", f.txtDebug.Lines(0))
                         Assert.Equal("09", Program.Sent(1).Last())
                     End Sub)
    End Sub

    <Fact>
    Sub I2C_sends_its_commands_and_reads_into_I2C_retVal()
        Program.Open(Sub(f)
                         Program.RunScript(f, "public void main() { I2C_Init(100000); I2C_Start(); I2C_Wr(0x50); I2C_Rd(1); I2C_Stop(); DEBUG(""I"", I2C_retVal); }")
                         ' I2C_Init's argument does not appear in the first two bytes. Only the
                         ' command and a one-byte operand are checked.
                         Assert.Equal({"11 00", "12 00", "15 50", "14 01", "16 00"}, Program.Sent(2))
                         Assert.Equal("I" & vbTab & "1d" & vbTab & " (0x1)", f.txtDebug.Lines(0))
                     End Sub)
    End Sub

    <Fact>
    Sub SPI_sends_data_and_chip_select_and_reads_into_SPI_retVal()
        Program.Open(Sub(f)
                         Program.RunScript(f, "public void main() { SPI_Wr(0x12, 1); SPI_Rd(0x34, 2); DEBUG(""S"", SPI_retVal); }")
                         ' The third byte carries the chip-select argument. SPI_retVal gets the
                         ' echoed 34, which is 52.
                         Assert.Equal({"21 12 01", "22 34 02"}, Program.Sent(3))
                         Assert.Equal("S" & vbTab & "52d" & vbTab & " (0x34)", f.txtDebug.Lines(0))
                     End Sub)
    End Sub

    <Fact>
    Sub OneWire_sends_reset_write_and_read()
        Assert.Equal({"41 00", "42 CC", "43 00"}, Program.Sends("Ow_Reset(); Ow_Write(0xCC); Ow_Read();", 2))
    End Sub

    <Fact>
    Sub Servo_maps_the_angle_onto_the_timer_value()
        ' The two 52 reports pin the timer value Servo_Angle sends. The first uses the settings
        ' before Servo_Set; the second uses angle 100 after Servo_Set(0, 100, 1000, 2000).
        Assert.Equal({"51 00 00 00", "52 00 B9 B0", "52 00 A2 40", "53 00 00 00"},
                     Program.Sends("Servo_Init(); Servo_Angle(0); Servo_Set(0, 100, 1000, 2000); Servo_Angle(100); Servo_Stop();", 4))
    End Sub

    <Fact>
    Sub PWM_sends_the_frequency_code_the_duty_and_the_raw_registers()
        ' Frequency 48 sends code 07 and 47 sends 00. A duty of 50 sends 80, half of 256.
        ' Pwm_Init_Ex passes its four register values through unchanged.
        Assert.Equal({"61 07 00 00 00", "61 00 00 00 00", "62 80 00 00 00", "65 01 02 03 04", "63 00 00 00 00", "64 00 00 00 00"},
                     Program.Sends("Pwm_Init(48); Pwm_Init(47); Pwm_Change_Duty(50); Pwm_Init_Ex(1, 2, 3, 4); Pwm_Start(); Pwm_Stop();", 5))
    End Sub

    <Fact>
    Sub OOK_sends_the_registers_and_at_most_32_bits()
        ' The 40 alternating bits give 72, a count, 05, then 32 bit bytes and one trailing byte.
        ' That makes 36 bytes.
        Dim reports = Program.Sends("OOK_Init_Ex(1, 2, 3, 4); var a = new System.Collections.ArrayList(); " &
                                    "for (int i = 0; i < 40; i++) a.Add(i % 2); OOK_Send(5, a);", 36)
        Assert.StartsWith("71 01 02 03 04", reports(0))
        ' The count byte is 20 (32). The bits from the 33rd on are dropped.
        Assert.Equal("72 20 05" & String.Concat(Enumerable.Repeat(" 00 01", 16)) & " 00", reports(1))
    End Sub

    <Fact>
    Sub LCD_sends_one_report_per_character()
        ' Each character is one 83 report: row, column, character code. The column steps from 02
        ' to 03 for "ab". An empty string sends nothing.
        Assert.Equal({"81 00 00 00", "82 00 00 00", "83 01 02 61", "83 01 03 62", "83 00 05 7A"},
                     Program.Sends("LCD_Init(); LCD_Clear(); LCD_String(1, 2, ""ab""); LCD_String(1, 2, """"); LCD_Char(0, 5, 'z');", 4))
    End Sub

    <Fact>
    Sub Meter_sends_start_read_get_and_stop()
        ' Only the command byte is compared.
        Assert.Equal({"91", "93", "94", "92"}, Program.Sends("Meter_Start(); Meter_ReadFreq(); Meter_GetFreq(); Meter_Stop();", 1))
    End Sub

End Class
