Imports DP40

Public Class aboutFormTests
    ''' <summary>
    ''' The test below writes this file, empty, into the working folder and deletes it afterwards.
    ''' The first test runs without it and expects the serial button to be hidden. Tests never run
    ''' in parallel, so the file cannot reach another test while it exists.
    ''' </summary>
    Private Const FactorySwitch As String = "calibration_zaldedor_ai2695742.bin"

    ''' <summary>
    ''' Answers runs an Action(Of Form) on the open dialog through BeginInvoke. This wrapper casts
    ''' that dialog back to aboutForm, so the cast fails if the first dialog answered is anything
    ''' else.
    ''' </summary>
    Private Shared Function OnAbout(ByVal work As Action(Of aboutForm)) As Action(Of Form)
        Return Sub(dialog) work(CType(dialog, aboutForm))
    End Function

    <Fact>
    Public Sub AboutShowsTheModuleVersionAndSerial()
        Gui.RunConnected(Sub(form)
                             Dim version As String = "", serial As String = "", factory As Boolean = True
                             Dim dialogs As New Answers(OnAbout(Sub(about)
                                                                    version = about.txtVersion.Text
                                                                    serial = about.txtSerial.Text
                                                                    factory = about.btnSerial.Visible
                                                                    about.btnHelp.PerformClick()
                                                                    about.btnClose.PerformClick()
                                                                End Sub), "OK")
                             form.btnAbout.PerformClick()
                             dialogs.Done()
                             Assert.Equal("2.03.00", version)
                             Assert.Equal("0001", serial)
                             Assert.False(factory)
                             ' Once the dialog and its Help message box are closed, collecting them must not end the program.
                             dialogs = Nothing
                             ' Three rounds of collecting and finalizing give any finalizer of the
                             ' closed dialogs the chance to run. The read that follows then shows
                             ' that the form and its port still work.
                             For i As Integer = 1 To 3
                                 GC.Collect()
                                 GC.WaitForPendingFinalizers()
                             Next
                             form.txtMultiply.Text = ""
                             form.btnRead.PerformClick()
                             Assert.Equal("1", form.txtMultiply.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub WriteSerialInFactoryModeLeavesItOnTheModule()
        IO.File.WriteAllText(FactorySwitch, "")
        Try
            Gui.RunConnected(Sub(form)
                                 ' The answers go in turn to the about dialog, "Yes" to the
                                 ' confirmation that the serial button raises, and "OK" to the
                                 ' result message, whose text is checked.
                                 Dim dialogs As New Answers(OnAbout(Sub(about)
                                                                        about.txtSerial.Text = "AB12"
                                                                        about.btnSerial.PerformClick()
                                                                        about.btnClose.PerformClick()
                                                                    End Sub), "Yes", "OK")
                                 form.btnAbout.PerformClick()
                                 dialogs.Done()
                                 Assert.Equal("Write serial successfully", dialogs.Messages.Last)
                                 Assert.Equal(clsFunc.StrToHex("AB12", 4), Registers(form, "00080004"))
                             End Sub)
        Finally
            IO.File.Delete(FactorySwitch)
        End Try
    End Sub
End Class
