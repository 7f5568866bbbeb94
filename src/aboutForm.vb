''' <summary>
''' Dialog that reads the connected device's firmware version and serial number through
''' mainForm.SendCommandREG when it loads, and opens a PDF help file from the application's folder.
''' If a particular file exists in the current working directory, it also unlocks the serial box and
''' a button that writes the edited serial back to the device. Reads and the write both use the
''' device address selected on mainForm, and the write is skipped while mainForm's busy flag is set.
''' </summary>
Public Class aboutForm
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            ' Any failure to start the process, such as a missing help file, is shown in a message
            ' box and not propagated.
            Dim helpProcess As Process = New Process
            helpProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\" & "Help" & "\" & "DP40 Utility.pdf"
            helpProcess.Start()
        Catch ex As Exception
            MessageBox.Show("Can't open Help File.", " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub aboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strOut As String
        Dim shortData As Short = 0
        If System.IO.File.Exists(My.Computer.FileSystem.CurrentDirectory & "\" & "calibration_zaldedor_ai2695742.bin") Then
            btnSerial.Visible = True
            txtSerial.ReadOnly = False
        End If

        ' The reply is hex, two digits per byte: byte 0 is the major number and bytes 1 and 2 are
        ' printed as two-digit fields, so a reply starting "010203" shows "1.02.03". An empty
        ' reply leaves the box unchanged.
        strOut = mainForm.SendCommandREG("R", "00000004", mainForm.numAddress.Value, -1)  'firmware version

        If Not strOut = "" Then
            txtVersion.Text = clsFunc.HexSubInt(strOut, 0, 1)
            txtVersion.Text += "."
            shortData = clsFunc.HexSubInt(strOut, 1, 1)
            txtVersion.Text += shortData.ToString("00")
            txtVersion.Text += "."
            shortData = clsFunc.HexSubInt(strOut, 2, 1)
            txtVersion.Text += shortData.ToString("00")
        End If


        strOut = mainForm.SendCommandREG("R", "00080004", mainForm.numAddress.Value, -1)  'serial number

        If Not strOut = "" Then
            ' The first four reply bytes are decoded as characters, stopping early at the first
            ' zero byte.
            txtSerial.Text = clsFunc.HexSubStr(strOut, 0, 4)
        End If
        btnHelp.Select()

    End Sub

    Private Sub btnSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerial.Click
        If mainForm.busyFlag Then Exit Sub
        Dim strData As String
        Dim strOut As String
        If MsgBox("Do you want to write serial number?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        strData = ""
        strData = "80080004"
        ' The serial text is cut to four characters or zero-padded to four bytes, so "AB" becomes
        ' "41420000". Success is judged only by whether the reply contains "OK".
        strData += clsFunc.StrToHex(txtSerial.Text, 4)
        strOut = mainForm.SendCommandREG("W", strData, mainForm.numAddress.Value, 500)
        If (strOut.Contains("OK")) Then
            MsgBox("Write serial successfully")
        Else
            MsgBox("Write serial fail")
        End If
    End Sub
End Class
