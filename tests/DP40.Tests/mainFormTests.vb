Imports DP40

Public Class mainFormTests
    <Fact>
    Public Sub StartListsThePortsFromTheRegistry()
        Gui.Run(Sub(form)
                    Assert.Equal({"3"}, form.cbxComPort.Items.Cast(Of String))
                    Assert.Equal("3", form.cbxComPort.Text)
                    Assert.Equal("57600", form.cbxBaud.Text)
                    Assert.Equal(1D, form.numAddress.Value)
                End Sub)
        ' A machine with no serial ports has no SERIALCOMM key: the program still starts there.
        Dim info As New ProcessStartInfo("mono", "DP40.exe") With {.UseShellExecute = False}
        ' Pointing MONO_REGISTRY_PATH at an empty folder leaves no port key. A process still
        ' running after 5 seconds counts as started, and it is then killed.
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = IO.Directory.CreateDirectory("noports").FullName
        Using program As Process = Process.Start(info)
            Assert.False(program.WaitForExit(5000))
            program.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub ConnectAtTheModuleAddressReadsTheSettings()
        Gui.RunConnected(Sub(form)
                             Assert.True(form.serPort.IsOpen)
                             Assert.True(form.panel1.Enabled)
                             Assert.Equal("Disconnect", form.btnConnect.Text)
                             Assert.Equal("1", form.txtMultiply.Text)
                             Assert.Equal("0", form.txtPreset.Text)
                             Assert.Equal("Value = 100%", form.lblIntenValue.Text)
                             Assert.True(form.rdoUp.Checked)
                         End Sub)
    End Sub

    <Fact>
    Public Sub ConnectAtAnotherAddressOrCancelledOpensNothing()
        Using device As New ModuleStandIn(1)
            Gui.Run(Sub(form)
                        form.numAddress.Value = 2
                        Dim dialogs As New Answers("OK", "OK", "Cancel")
                        form.btnConnect.PerformClick()
                        Assert.False(form.serPort.IsOpen)
                        form.numAddress.Value = 1
                        form.btnConnect.PerformClick()
                        dialogs.Done()
                        Assert.Equal("Can't Open Port.", dialogs.Messages(1))
                        Assert.Equal(3, dialogs.Messages.Count)
                        Assert.False(form.serPort.IsOpen)
                        Assert.False(form.panel1.Enabled)
                        Assert.Equal("Connect", form.btnConnect.Text)
                    End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ReadShowsRegistersChangedOnTheModule()
        Gui.RunConnected(Sub(form)
                             ' These writes bypass the form. 40200000 is 2.5 as a single at 0320,
                             ' and 02020000 sets the firmware bytes to 2.02.00. For that firmware,
                             ' Read is expected to hide the count-direction group.
                             form.SendCommandREG("W", "0320000440200000", 1)
                             form.SendCommandREG("W", "0000000402020000", 1)
                             form.btnRead.PerformClick()
                             Assert.Equal("2.5", form.txtMultiply.Text)
                             Assert.False(form.grpCountDir.Visible)
                         End Sub)
    End Sub

    <Fact>
    Public Sub WriteLeavesTheSettingsOnTheModule()
        Gui.RunConnected(Sub(form)
                             ' Intensity 6 should reach 0004 as 06 and Down should reach 002A as
                             ' 00. The twelve bytes at 031C are the point as 02000000, then
                             ' multiply and preset as singles.
                             form.trbIntensity.Value = 6
                             form.rdoDown.Checked = True
                             form.numPoint.Value = 2
                             form.txtMultiply.Text = "2.5"
                             form.txtPreset.Text = "10"
                             Dim dialogs As New Answers("Yes", "OK")
                             form.btnWrite.PerformClick()
                             dialogs.Done()
                             Assert.Equal("Write register OK", dialogs.Messages.Last)
                             Assert.Equal("06", Registers(form, "00040001"))
                             Assert.Equal("00", Registers(form, "002A0001"))
                             Assert.Equal("02000000" & clsFunc.SngToHex(2.5) & clsFunc.SngToHex(10), Registers(form, "031C000C"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub WriteOfANonNumericMultiplyWritesNoCounterSettings()
        Gui.RunConnected(Sub(form)
                             form.numPoint.Value = 2
                             form.txtMultiply.Text = "two"
                             Dim dialogs As New Answers("Yes", "OK")
                             form.btnWrite.PerformClick()
                             dialogs.Done()
                             Assert.Equal("Please make sure you write number in the block of Multiply or Preset", dialogs.Messages.Last)
                             Assert.Equal("00000000" & clsFunc.SngToHex(1) & "00000000", Registers(form, "031C000C"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub MovingTheIntensitySliderWritesIt()
        Gui.RunConnected(Sub(form)
                             ' Calling OnScroll through reflection raises Scroll as a drag would.
                             ' Setting Value alone raises no Scroll event.
                             Dim moveTo = Sub(level As Integer)
                                              form.trbIntensity.Value = level
                                              GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.trbIntensity, {EventArgs.Empty})
                                          End Sub
                             moveTo(6)
                             ' The label shows level ÷ 15 as a percentage: 6 gives 40% and 3 gives
                             ' 20%.
                             Assert.Equal("Value = 40%", form.lblIntenValue.Text)
                             Assert.Equal("06", Registers(form, "00040001"))
                             ' Moved on while the write of 15 waits for its reply, the slider writes where it stopped.
                             form.BeginInvoke(New Action(Sub() moveTo(3)))
                             moveTo(15)
                             Assert.Equal("Value = 20%", form.lblIntenValue.Text)
                             Assert.Equal("03", Registers(form, "00040001"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub RefreshAndAutoReadingShowTheCounter()
        Gui.RunConnected(Sub(form)
                             form.numPoint.Value = 2
                             ' Read, pressed while Refresh waits for its reply, sends nothing then.
                             Dim dialogs As New Answers()
                             form.BeginInvoke(New Action(Sub() form.btnRead.PerformClick()))
                             form.btnRefresh.PerformClick()
                             dialogs.Done()
                             Assert.Empty(dialogs.Messages)
                             Assert.Equal("1.00", form.txtMonitor.Text)
                             ' With Auto checked, Refresh starts repeated reads and becomes Stop.
                             ' The counter equals the number of reads of 0120 so far, and the
                             ' range allows for timing.
                             form.chkAuto.Checked = True
                             form.btnRefresh.PerformClick()
                             Assert.Equal("Stop", form.btnRefresh.Text)
                             Pump(1300)
                             Assert.InRange(CSng(form.txtMonitor.Text), 4, 6)
                             ' Pressing again stops the reads, and an unchanged value after 700 ms
                             ' shows that no read was still queued.
                             form.btnRefresh.PerformClick()
                             Dim stopped As String = form.txtMonitor.Text
                             Pump(700)
                             Assert.Equal(stopped, form.txtMonitor.Text)
                             Assert.Equal("Refresh", form.btnRefresh.Text)
                             Assert.True(form.grpSetting.Enabled)
                         End Sub)
    End Sub

    <Fact>
    Public Sub MonitoringFailsWhenTheModuleGoesAway()
        Dim device As New ModuleStandIn()
        Gui.Run(Sub(form)
                    Connect(form)
                    form.chkAuto.Checked = True
                    form.btnRefresh.PerformClick()
                    device.Dispose()
                    Dim dialogs As New Answers("OK")
                    Pump(1500)
                    dialogs.Done()
                    Assert.Equal({"Monitoring fail, please check your connection"}, dialogs.Messages)
                    Assert.False(form.tmrAuto.Enabled)
                    Assert.False(form.serPort.IsOpen)
                    Assert.False(form.panel1.Enabled)
                    Assert.Equal("Connect", form.btnConnect.Text)
                    Assert.Equal("Refresh", form.btnRefresh.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub DisconnectClosesThePort()
        Gui.RunConnected(Sub(form)
                             ' A click while connected disconnects and enables the address control
                             ' again.
                             form.btnConnect.PerformClick()
                             Assert.False(form.serPort.IsOpen)
                             Assert.False(form.panel1.Enabled)
                             Assert.True(form.numAddress.Enabled)
                             Assert.Equal("Connect", form.btnConnect.Text)
                         End Sub)
    End Sub
End Class
