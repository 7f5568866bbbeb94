' Drives a serial-port device from a Windows form: the user picks a port, baud rate and station
' address, connects, then reads and writes the device's registers and watches a counter value.
' Every exchange goes through SendCommandREG, which frames register reads and writes with the
' station and a checksum, or through SendCommand, which sends a frame exactly as given. Both block
' on the UI thread, pumping events while Timer1 counts down a timeout. The shared busyFlag makes
' buttons, trackbar scrolls and the tmrAuto poll drop out while a reply is awaited, and Ver,
' filled by the system register read, decides whether the count direction is shown and written.
Imports System.Threading
Imports Microsoft.Win32
Public Class mainForm
    ''' <summary>
    ''' Set to True only by Timer1_Tick, or directly when intTmOut is 0. The two send methods clear
    ''' it before each wait, and their loops end when it turns True.
    ''' </summary>
    Public timeOutFlag As Boolean = False
    ''' <summary>
    ''' True while SendCommandREG or SendCommand waits for a reply. Clicks and ticks that would send
    ''' a command of their own inside that wait do nothing while it is set.
    ''' </summary>
    Public busyFlag As Boolean = False
    ''' <summary>
    ''' Last LED intensity read from the device or copied from the trackbar by GetIntenseFromUI.
    ''' WriteIntenseRegister sends this field, not a parameter.
    ''' </summary>
    Dim Intensity As Byte = 0
    ''' <summary>
    ''' Last count direction, 0 for down and 1 for up as in COUNT_DIR. Set by ReadSysRegister and by
    ''' GetCountDirectionFromUI.
    ''' </summary>
    Dim CountDir As Byte = 0
    ''' <summary>
    ''' Four version bytes from the system register. They stay zero until ReadSysRegister succeeds,
    ''' so before the first read the count direction is neither shown nor written.
    ''' </summary>
    Dim Ver() As Byte = New Byte(3) {}
    ' Note: Use this function only after check the current com port are available
    Public Sub RefreshCOMPort()
        Dim c As String
        ' Clearing first means a repeated refresh never lists a port twice.
        cbxComPort.Items.Clear()
        Dim rk As RegistryKey = Registry.LocalMachine.OpenSubKey( _
        "HARDWARE\\DEVICEMAP\\SERIALCOMM")
        ' The key is absent on a machine with no serial ports: the list stays empty.
        If rk Is Nothing Then Exit Sub
        Dim x As String() = rk.GetValueNames()
        For Each c In x
            ' Only values whose name contains "\Device" are listed, with "COM" stripped, so "COM3"
            ' appears as "3". OpenCOMPort adds the prefix back.
            If c.Contains("\Device") Then cbxComPort.Items.Add(rk.GetValue(c).ToString.Replace("COM", ""))
        Next c
    End Sub

    ''' <summary>
    ''' With no explicit values, __DOWN is 0 and __UP is 1, the same bytes ReadSysRegister and
    ''' WriteCountDirectionRegister exchange with the device.
    ''' </summary>
    Private Enum COUNT_DIR
        __DOWN
        __UP
    End Enum

    ''' <summary>
    ''' Builds a frame from strType and strOut, sends it with a trailing CR and blocks until the
    ''' reply ends in CR or the timeout passes. It returns the payload, or "" when the port is
    ''' closed or any step fails, because both Catch blocks swallow every exception, including the
    ''' 5000–5002 errors raised below. An intStation of -1 addresses station 255, and an intTmOut of
    ''' -1 means 100 ms.
    ''' </summary>
    Public Function SendCommandREG(ByVal strType As String, ByVal strOut As String, Optional ByVal intStation As Integer = -1, Optional ByVal intTmOut As Integer = -1) As String
        'Return value data        
        Dim strIn As String = ""
        Dim strMsg As String = ""
        Dim CRCheck As String = ""

        CRCheck = vbCr           'EndCR:   Option ,enable or disable this value

        If serPort.IsOpen Then  'If port open 

            ' Example: "R", "00200001", station 1. Hex(1) is "1", padded to "01", giving
            ' "#01RREG00200001". Station 26 gives "1A".
            If intStation <> -1 Then
                'Have station

                If strType = "R" Then
                    strOut = "#" & Hex(intStation).PadLeft(2, "0") & "RREG" & strOut

                ElseIf strType = "W" Then
                    ' The checksum from clsFunc.CheckSum covers only the caller's data, not the
                    ' "#", the station or the "WREG" prefix.
                    strOut = "#" & Hex(intStation).PadLeft(2, "0") & "WREG" & strOut & _
                    clsFunc.CheckSum(strOut)

                ElseIf strOut.Substring(0, 1) = "W" Then
                    strOut = "#" & Hex(intStation).PadLeft(2, "0") & strOut & _
                    clsFunc.CheckSum(strOut.Substring(4))

                Else
                    strOut = "#" & Hex(intStation).PadLeft(2, "0") & strOut

                End If

            Else
                'No station

                If strType = "R" Then
                    ' Without a station the address field is Hex(255), which is "FF".
                    strOut = "#" & Hex(255).PadLeft(2, "0") & "RREG" & strOut

                ElseIf strType = "W" Then
                    strOut = "#" & Hex(255).PadLeft(2, "0") & "WREG" & strOut & _
                    clsFunc.CheckSum(strOut)

                ElseIf strOut.Substring(0, 1) = "W" Then
                    strOut = "#" & Hex(255).PadLeft(2, "0") & strOut & _
                    clsFunc.CheckSum(strOut.Substring(4))

                Else
                    strOut = "#" & Hex(255).PadLeft(2, "0") & strOut

                End If

            End If


            Try
                busyFlag = True
                ' Reading whatever is pending discards stale bytes, so they are not taken as part
                ' of this reply.
                strIn = serPort.ReadExisting()       'Clear input buffer
                serPort.Write(strOut & CRCheck)          'Send string out
                If strOut.Length > 100 Then
                    strIn = strOut.Substring(1, 100)
                Else
                    strIn = strOut
                End If

                ' -1 uses 100 ms. 0 sets the flag in advance, so the Do Until loop below does not
                ' run at all and no reply is read. Any other value is the timeout in milliseconds.
                If intTmOut = -1 Then
                    Timer1.Interval = 100
                    timeOutFlag = False             'Clear time out flag
                    Timer1.Enabled = True           'Start monitor time out
                ElseIf intTmOut = 0 Then
                    timeOutFlag = True
                    Timer1.Enabled = False
                Else
                    Timer1.Interval = intTmOut
                    timeOutFlag = False             'Clear time out flag
                    Timer1.Enabled = True           'Start monitor time out
                End If

                'Wait for response from device
                Do Until timeOutFlag = True       'Wait time-out or new data come

                    strIn = serPort.ReadExisting()       'Read New Data

                    strMsg = strMsg & strIn              ' Add to hold string

                    ' Disabling and then re-enabling a Windows Forms timer restarts its interval.
                    ' The timeout therefore measures silence since the last received chunk, not
                    ' total time, so a slow reply that keeps trickling in is not cut off.
                    If strIn = "" Then               'Read status change
                        Timer1.Enabled = True        'Not complete , keep monitor time out
                    Else
                        Timer1.Enabled = False       'Disable time-out monitor
                    End If

                    ' Only the newest chunk is tested, so the reply must end with the CR exactly
                    ' at the end of a read.
                    If strIn.EndsWith(CRCheck) Then  'Check end of string 
                        Exit Do
                    End If
                    ' Timer1_Tick can only run during DoEvents, since both share this thread.
                    ' Without it, timeOutFlag never turns True on a silent device. Other UI
                    ' events, such as clicks or tmrAuto ticks, can also run here mid-command:
                    ' those that send commands see busyFlag and do nothing.
                    Application.DoEvents()          'Let other event go
                Loop

                ' With intTmOut 0 the flag is already True, but the intTmOut <> 0 test below keeps
                ' that from counting as a timeout.
                Timer1.Enabled = False          'Disable time-out monitor

                'Check for error condition
                If timeOutFlag = True And intTmOut <> 0 Then
                    Err.Raise(5000, , "TimeOut Error")

                Else

                    ' Drops the final CR.
                    strMsg = strMsg.Substring(0, strMsg.Length - 1)
                    If strType = "R" Then
                        ' Read reply: the payload is the text after the first ">". If its checksum
                        ' passes, its last two characters are removed, e.g. "REG>1A2BC3" becomes
                        ' "1A2B".
                        If strMsg.IndexOf("REG>", 0) = -1 Then
                            Err.Raise(5001, , "Data Incorrect")

                        Else
                            strIn = strMsg.Substring(strMsg.IndexOf(">", 0) + 1)

                            If Not clsFunc.TestCheckSum(strIn) Then
                                Err.Raise(5002, , "Check Sum Fail")

                            Else
                                strIn = strIn.Substring(0, strIn.Length - 2)

                            End If

                        End If
                    ElseIf strType = "W" Then

                        ' A write reply must contain "REG>OK". The text after ">" is returned, so
                        ' callers test it with Contains("OK").
                        If strMsg.IndexOf("REG>OK", 0) = -1 Then
                            Err.Raise(5001, , "Data Incorrect")
                        End If
                        strIn = strMsg.Substring(strMsg.IndexOf(">", 0) + 1)

                    Else
                        strIn = strMsg.Substring(strMsg.IndexOf(">", 0) + 1)

                    End If
                End If

            Catch exErr As Exception When Err.Number = 57
                ' Both handlers return "", so a caller cannot tell a timeout from a bad checksum;
                ' it only sees an empty result.
                Return ""
            Catch e As Exception
                Return ""
            Finally
                ' Cleared in Finally, so a failed exchange never leaves the form locked.
                busyFlag = False
            End Try


        End If
        Return strIn     'Return value
    End Function


    ''' <summary>
    ''' Sends strOut exactly as given, for frames the caller builds itself such as the one in
    ''' SaveRegister, and returns the trimmed text after the first "&gt;" of the reply. It differs
    ''' from SendCommandREG in its 500 ms default timeout, in ending on any chunk that contains a
    ''' CR, and in showing a message box when the port is closed. Errors return "".
    ''' </summary>
    Public Function SendCommand(ByVal strOut As String, Optional ByVal intTmOut As Integer = -1) As String
        'Return type
        'Return value data        
        If intTmOut = -1 Then
            intTmOut = 500
        End If
        Dim strIn As String = ""
        Dim CRCheck As String = ""
        Dim strMsg As String = ""

        CRCheck = vbCr           'EndCR:   Option ,enable or disable this value

        If serPort.IsOpen Then  'If port open 

            Try
                busyFlag = True
                strIn = serPort.ReadExisting()       'Clear input buffer
                serPort.Write(strOut & CRCheck)          'Send string out
                If strOut.Length > 100 Then
                    strIn = strOut.Substring(1, 100)
                Else
                    strIn = strOut
                End If


                ' 0 skips the wait loop entirely, as in SendCommandREG.
                If intTmOut = 0 Then
                    timeOutFlag = True
                    Timer1.Enabled = False
                Else
                    Timer1.Interval = intTmOut
                    timeOutFlag = False             'Clear time out flag
                    Timer1.Enabled = True           'Start monitor time out
                End If

                'Wait for response from device
                Do Until timeOutFlag = True       'Wait time-out or new data come


                    strIn = serPort.ReadExisting()       'Read New Data

                    strMsg = strMsg & strIn              ' Add to hold string

                    If strIn = "" Then               'Read status change
                        Timer1.Enabled = True        'Not complete , keep monitor time out
                    Else
                        Timer1.Enabled = False       'Disable time-out monitor
                    End If

                    ' Contains rather than EndsWith, so a chunk carrying the CR followed by more
                    ' bytes still ends the wait.
                    If strIn.Contains(CRCheck) Then  'Check end of string 
                        Exit Do
                    End If
                    Application.DoEvents()          'Let other event go

                Loop

                Timer1.Enabled = False          'Disable time-out monitor

                'Check for error condition
                If timeOutFlag = True And intTmOut <> 0 Then
                    Err.Raise(5000, , "TimeOut Error")
                Else
                    ' A reply without ">" raises 5001, and the Catch turns that into "".
                    If Not strMsg.Contains(">") Then
                        Err.Raise(5001, , "Data Incorrect")
                    End If
                    strIn = strMsg.Substring(strMsg.IndexOf(">", 0) + 1)

                End If

            Catch exErr As Exception When Err.Number = 57
                Return ""
            Catch e As Exception
                Return ""
            Finally
                busyFlag = False
            End Try
        Else
            MsgBox("Device port not open")
        End If

        Return strIn.Trim     'Return value
    End Function

    ''' <summary>
    ''' Opens the selected port at the chosen baud and checks that a device answers at numAddress by
    ''' reading a register. It returns True only when the reply's first value, as taken by
    ''' clsFunc.HexSubUlng at offset 0 with length 1, equals the address; any other outcome closes
    ''' the port again.
    ''' </summary>
    Private Function OpenCOMPort() As Boolean
        'Open COM Port
        Dim strTemp As String = ""
        serPort.BaudRate = cbxBaud.SelectedItem.ToString

        ShowStatus("Searching...")

        Try
            ' Stripping and then re-adding "COM" accepts both "3" and "COM3" from the combo box.
            serPort.PortName = "COM" & cbxComPort.Text.Replace("COM", "")
            serPort.Open()
        Catch ex2 As Exception
            ShowStatus(ex2.Message)
            Return False
        End Try

        ' This uses SendCommandREG's default 100 ms timeout, so a device slower than that to
        ' answer reads as absent.
        strTemp = SendCommandREG("R", "00200001", Convert.ToInt32(numAddress.Value))

        If strTemp <> "" Then
            If CInt(clsFunc.HexSubUlng(strTemp, 0, 1)) = numAddress.Value Then
                ShowStatus("Device does not respond")
                Return True
            End If
        End If

        CloseCOMPort()
        ShowStatus("Com port is not found")
        Return False

    End Function

    ''' <summary>
    ''' Close is called only on an open port. Error 57 is handled by closing again; any other
    ''' failure is shown in a message box.
    ''' </summary>
    Private Sub CloseCOMPort()

        Try
            If serPort.IsOpen() Then
                serPort.Close()
            End If
        Catch exp As Exception When Err.Number = 57
            serPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error! Port Close: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows str and starts tmrDelay for 3000 ms; tmrDelay_Tick hides the text and stops the timer.
    ''' </summary>
    Private Sub ShowStatus(ByVal str As String)

        txtStatus.Text = str
        txtStatus.Visible = True
        tmrDelay.Interval = 3000
        tmrDelay.Enabled = True

    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If busyFlag Then Exit Sub

        Dim confirm As MsgBoxResult
        ' The mode is taken from the button caption. String.Contains is case-sensitive, so
        ' "Disconnect", whose c is lower case, does not contain "Connect", and the two branches
        ' never both match.
        If btnConnect.Text.Contains("Connect") Then

            'Check before open port
            confirm = MsgBox("Please select address and buadrate according to DIP SWITCH before connecting port", MsgBoxStyle.OkCancel)

            If confirm = MsgBoxResult.Cancel Then   'If cancel
                Exit Sub
            End If
            'Open port
            'Check config before init connect
            serPort.BaudRate = cbxBaud.SelectedItem.ToString
            ' On success the settings that define the link (port, address and baud) are locked,
            ' and Read fills the form from the device.
            If OpenCOMPort() Then        'If open success
                MsgBox("Connect Module Successful.")
                btnConnect.Text = "Disconnect"
                cbxComPort.Enabled = False
                panel1.Enabled = True
                grpSetting.Enabled = True
                numAddress.Enabled = False
                cbxBaud.Enabled = False
                Read()
            Else
                MsgBox("Can't Open Port.")
            End If
        ElseIf btnConnect.Text.Contains("Disconnect") Then
            ' Polling stops before the port closes, so tmrAuto never sends on a closed port.
            tmrAuto.Enabled = False
            CloseCOMPort()
            btnConnect.Text = "Connect"
            btnRefresh.Text = "Refresh"
            chkAuto.Enabled = True
            numAddress.Enabled = True
            cbxBaud.Enabled = True
            panel1.Enabled = False
            cbxComPort.Enabled = True

        End If

    End Sub

    Private Sub mainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Get port info
        RefreshCOMPort()
        ' Setting SelectedIndex to 0 would throw on an empty list, hence the count check.
        If cbxComPort.Items.Count > 0 Then
            cbxComPort.SelectedIndex = 0
        End If
        cbxBaud.SelectedIndex = 3
        numAddress.Value = 1

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'When Timer interval reach ,this function will trigger set time out flag become TRUE
        timeOutFlag = True

    End Sub

    ''' <summary>
    ''' Fills numPoint, multiply and preset from one register read, taking values at offsets 0, 4
    ''' and 8 of the payload through clsFunc helpers. An empty reply leaves the fields untouched.
    ''' </summary>
    Private Sub ReadCountRegister()
        Dim strOut As String = ""

        strOut = SendCommandREG("R", "031C000C", Convert.ToInt32(numAddress.Value))
        If strOut <> "" Then
            numPoint.Value = clsFunc.HexSubShort(strOut, 0, 1)
            txtMultiply.Text = clsFunc.HexSubSng(strOut, 4, 4)
            txtPreset.Text = clsFunc.HexSubSng(strOut, 8, 4)
            ShowStatus("Read succeed")
        Else
            ShowStatus("Read fail")
        End If

    End Sub


    ''' <summary>
    ''' Maps intensity 0–15 to 0–100 percent. The gradient is 100 / 15 ≈ 6.667, so 3 gives 20, 15
    ''' gives 100, and 7 gives 46.67, which IntenseTxt shows as "47%".
    ''' </summary>
    Private Function trackValueScaling(ByVal v As Byte)
        ' Range ValueScaled = 0% - 100%
        ' Actual value >> Scaled Value
        ' y = mx + c
        ' y - ValueScaled (%)
        ' x - ActualValue (Scalar)
        ' m - Gradient
        ' c = MinimumScalar

        Dim ValueScaled As Single
        Const minimumScalar As Integer = 0
        Const maximumScalar As Integer = 100
        Const gradient As Double = (maximumScalar - minimumScalar) / (15 - 0)

        ValueScaled = gradient * (v - 0) + minimumScalar
        Return ValueScaled
    End Function

    ''' <summary>
    ''' Setting the trackbar in code does not raise Scroll, which fires only for user moves, so
    ''' showing a value read from the device sends nothing back to it.
    ''' </summary>
    Private Sub UpdateLEDIntense(ByVal v As Byte)
        ' Range ValueScaled = 0% - 100%
        ' Actual value >> Scaled Value
        Dim LedIntense As Single
        LedIntense = trackValueScaling(v)
        'update TrackBar
        trbIntensity.Value = v

        'Update value in %
        IntenseTxt(LedIntense)
    End Sub

    ''' <summary>
    ''' Only Ver(1) is compared: 2 hides the direction group and leaves the radio buttons unchanged,
    ''' while 3 or more shows it before selecting a button.
    ''' </summary>
    Private Sub UpdateCountDirection(ByVal v As Byte)

        ' v = 0, COUNT DIR = DOWN
        ' v = 1, COUNT DIR = UP
        'If version is less than 2.3, hide this parameter
        If Ver(1) < 3 Then
            grpCountDir.Visible = False
            Exit Sub
        Else
            grpCountDir.Visible = True
        End If

        ' Any value other than 0 selects Up.
        If v = COUNT_DIR.__DOWN Then
            rdoDown.Checked = True
        Else
            rdoUp.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the system register block and parses it as hex pairs: characters 0–7 give the four
    ''' version bytes, 8–9 the intensity and 84–85 the count direction, so the payload must be at
    ''' least 86 characters. Ver is filled before UpdateCountDirection runs, because that method
    ''' depends on it.
    ''' </summary>
    Private Sub ReadSysRegister()
        Dim strRecv, strO As String

        strO = "00000040"

        strRecv = SendCommandREG("R", strO, Convert.ToInt32(numAddress.Value))

        If strRecv <> "" Then
            strO = strRecv.Substring(0, 2)
            Ver(0) = Convert.ToByte(strO, 16)
            strO = strRecv.Substring(2, 2)
            Ver(1) = Convert.ToByte(strO, 16)
            strO = strRecv.Substring(4, 2)
            Ver(2) = Convert.ToByte(strO, 16)
            strO = strRecv.Substring(6, 2)
            Ver(3) = Convert.ToByte(strO, 16)

            strO = strRecv.Substring(8, 2)
            Intensity = Convert.ToByte(strO, 16)

            strO = strRecv.Substring(84, 2)
            CountDir = Convert.ToByte(strO, 16)

            UpdateLEDIntense(Intensity)
            UpdateCountDirection(CountDir)
            'txtIntensity PARAMETER
            '_____________________________________________
            '|SIZE(bit)  | MEANING                       |
            '|___________|_______________________________|
            '|   4       |LED Intensity(0.......15)      |
            '|____________________________________________|
            ShowStatus("Read succeed")
        Else
            ShowStatus("Read fail")
        End If
    End Sub

    ''' <summary>
    ''' Checks the text fields, then writes the point value, a "000000" fill, and the multiply and
    ''' preset singles in one frame, in the same order ReadCountRegister reads them. SaveRegister
    ''' runs only when the write returns OK, since AndAlso stops at the first False.
    ''' </summary>
    Private Sub WriteCountRegister()

        Dim strO As String = ""
        ' Or evaluates both sides; either non-numeric field stops the write before anything is
        ' sent.
        If Not IsNumeric(txtMultiply.Text) Or Not IsNumeric(txtPreset.Text) Then
            MsgBox("Please make sure you write number in the block of Multiply or Preset")
            Exit Sub
        End If

        strO = "031C000C"
        strO = strO & clsFunc.bytToHex(Convert.ToByte(numPoint.Value))
        strO = strO & "000000"
        strO = strO & clsFunc.SngToHex(CSng(txtMultiply.Text))
        strO = strO & clsFunc.SngToHex(CSng(txtPreset.Text))
        strO = SendCommandREG("W", strO, Convert.ToInt32(numAddress.Value))

        If strO.Contains("OK") AndAlso SaveRegister() Then
            ShowStatus("Write succeed")
            MsgBox("Write register OK")
        Else
            ShowStatus("Write fail")
        End If

    End Sub

    ''' <summary>
    ''' Copies the trackbar value into the Intensity field; callers rely on that side effect rather
    ''' than on the return value.
    ''' </summary>
    Private Function GetIntenseFromUI() As Byte
        Intensity = trbIntensity.Value
        Return Intensity
    End Function

    Private Function GetCountDirectionFromUI() As Byte
        If rdoDown.Checked Then
            CountDir = COUNT_DIR.__DOWN
        Else
            CountDir = COUNT_DIR.__UP
        End If

        Return CountDir
    End Function

    ''' <summary>
    ''' Sends the trackbar's value to the intensity register and reports whether the device answered
    ''' OK.
    ''' </summary>
    Private Function WriteIntenseRegister() As Boolean
        Dim strO As String = ""
        GetIntenseFromUI()
        strO = "00040001"
        strO = strO & clsFunc.bytToHex(Intensity)
        strO = SendCommandREG("W", strO, Convert.ToInt32(numAddress.Value))
        If strO.Contains("OK") Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same pattern for the count direction, which is first taken from the radio buttons into
    ''' CountDir.
    ''' </summary>
    Private Function WriteCountDirectionRegister() As Boolean
        Dim strO As String = ""
        GetCountDirectionFromUI()
        strO = "002A0001"
        strO = strO & clsFunc.bytToHex(CountDir)
        strO = SendCommandREG("W", strO, Convert.ToInt32(numAddress.Value))
        If strO.Contains("OK") Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' SendCommand adds no prefix, so the frame carries its own "#", the address as hex and "SVCR".
    ''' The result is True only for a reply containing OK.
    ''' </summary>
    Private Function SaveRegister() As Boolean

        Dim strO As String = ""
        strO = "#" & clsFunc.bytToHex(Convert.ToByte(numAddress.Value))
        strO = strO & "SVCR"
        strO = SendCommand(strO)
        If strO.Contains("OK") Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Reads the count register first, then the system register; only the system register read sets
    ''' Ver, and it also updates the intensity and direction controls.
    ''' </summary>
    Private Sub Read()
        ReadCountRegister()
        ReadSysRegister()
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        If busyFlag Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Read()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        If busyFlag Then Exit Sub

        If MsgBox("Do you want to write this setting to the module?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Writes run in the order intensity, direction, then count register with save, and the
        ' first failure stops the rest. Direction is written only when Ver(1) is 3 or more, the
        ' same test that shows its group.
        If Not WriteIntenseRegister() Then
            ShowStatus("Write fail")
        Else
            If Ver(1) >= 3 AndAlso Not WriteCountDirectionRegister() Then
                ShowStatus("Write fail")
            Else
                WriteCountRegister()
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' With chkAuto checked, the button toggles polling every 500 ms and locks the settings; either
    ''' way one read follows at once, even after Stop. With it unchecked, the button just reads
    ''' once.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If busyFlag Then Exit Sub

        If chkAuto.Checked = True Then
            If btnRefresh.Text = "Refresh" Then
                btnRefresh.Text = "Stop"
                grpSetting.Enabled = False
                chkAuto.Enabled = False
                tmrAuto.Interval = 500
                tmrAuto.Enabled = True
            Else
                tmrAuto.Enabled = False
                btnRefresh.Text = "Refresh"
                grpSetting.Enabled = True
                chkAuto.Enabled = True
                txtStatus.Visible = False
                tmrDelay.Enabled = False
            End If
        End If

        ' The format follows numPoint: 2 selects "F2", so 12.3456 shows as "12.35". numPoint must
        ' be 0–3 for the index to exist.
        Dim counterFactor() As String = {"F0", "F1", "F2", "F3"}
        Dim count As Single = 0
        Dim strO As String = ""

        ShowStatus("Monitoring...")

        strO = SendCommandREG("R", "01200004", Convert.ToInt32(numAddress.Value))
        If strO <> "" Then
            count = clsFunc.HexSubSng(strO, 0, 4)
            txtMonitor.Text = count.ToString(counterFactor(Convert.ToInt32(numPoint.Value)))
        Else
            ' A failed read is treated as a lost link: polling stops, the port closes and the
            ' controls return to the disconnected state.
            tmrAuto.Enabled = False
            MsgBox("Monitoring fail, please check your connection")
            CloseCOMPort()
            btnConnect.Text = "Connect"
            btnRefresh.Text = "Refresh"
            numAddress.Enabled = True
            chkAuto.Enabled = True
            cbxBaud.Enabled = True
            panel1.Enabled = False
            cbxComPort.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same read as btnRefresh without the toggle. busyFlag matters here because a tick can arrive
    ''' during the DoEvents of another exchange.
    ''' </summary>
    Private Sub tmrAuto_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAuto.Tick
        If busyFlag Then Exit Sub

        Dim counterFactor() As String = {"F0", "F1", "F2", "F3"}
        Dim count As Single = 0
        Dim strO As String = ""

        ShowStatus("Monitoring...")
        strO = SendCommandREG("R", "01200004", Convert.ToInt32(numAddress.Value))
        If strO <> "" Then
            count = clsFunc.HexSubSng(strO, 0, 4)
            txtMonitor.Text = count.ToString(counterFactor(Convert.ToInt32(numPoint.Value)))
        Else
            tmrAuto.Enabled = False
            MsgBox("Monitoring fail, please check your connection")
            CloseCOMPort()
            btnConnect.Text = "Connect"
            btnRefresh.Text = "Refresh"
            numAddress.Enabled = True
            chkAuto.Enabled = True
            cbxBaud.Enabled = True
            panel1.Enabled = False
            cbxComPort.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Ends the 3-second display started by ShowStatus.
    ''' </summary>
    Private Sub tmrDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        txtStatus.Visible = False
        tmrDelay.Enabled = False
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        If busyFlag Then Exit Sub

        Dim frm As New aboutForm
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Rounds to a whole percent, e.g. 46.67 gives "Value = 47%".
    ''' </summary>
    Private Sub IntenseTxt(ByVal d As Single)
        lblIntenValue.Text = "Value = " & d.ToString("0") & "%"
    End Sub

    ''' <summary>
    ''' Writes v directly, without touching the Intensity field. The percent label changes only
    ''' after the device answers OK.
    ''' </summary>
    Private Function UpdateIntenseRegister(ByVal v As Byte) As Boolean
        Dim strO As String = ""
        Dim LedIntense As Single
        strO = "00040001"
        strO = strO & clsFunc.bytToHex(v)
        strO = SendCommandREG("W", strO, Convert.ToInt32(numAddress.Value))
        If strO.Contains("OK") Then
            LedIntense = trackValueScaling(v)
            ' update Intensity percentage
            IntenseTxt(LedIntense)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Scroll events raised during the write meet busyFlag and drop out. The catch-up call below
    ''' repeats until the trackbar is unchanged across one write.
    ''' </summary>
    Private Sub trbIntensity_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbIntensity.Scroll
        If busyFlag Then Exit Sub
        ' The value is captured before the write so it can be compared afterwards.
        Dim t As Byte = CType(sender, TrackBar).Value
        Me.Cursor = Cursors.WaitCursor
        UpdateIntenseRegister(t)
        ' A move made while that write waited sent nothing, so the newest value is written now.
        If t <> CType(sender, TrackBar).Value Then trbIntensity_Scroll(sender, e)

        Me.Cursor = Cursors.Default
    End Sub

End Class
