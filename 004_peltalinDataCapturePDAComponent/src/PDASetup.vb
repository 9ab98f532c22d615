' Installs an application and its prerequisite cab packages on a Windows CE device connected over
' ActiveSync, using the OpenNETCF RAPI wrapper, as a wizard that runs one stage per click of the
' Continue button. The first stage copies every cab into \Temp on the device, rebuilds the
' PELTALIN folder in My Documents and starts the first install. Each later stage starts wceload on
' one more copied cab and polls until that cab is gone from the device. _CurrentStep is the only
' state shared between clicks and picks the stage. Every stage opens and closes its own RAPI
' connection, and any failure is logged and shown, and closes the form.
Imports OpenNETCF.Desktop.Communication
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PDASetupUtilities

Public Class PDASetup
    ''' <summary>
    ''' Index of the next stage to run: 0 copies files and installs the Compact Framework cab, 1 to
    ''' 4 each install one more copied cab, 5 finishes; values above 5 match no stage.
    ''' </summary>
    Private _CurrentStep As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' Only this prompt is shown at start; nothing touches the device until the first Continue
        ' click.
        lblInstallInfo.Text = "Make sure your PDA is hooked to your computer and synched.  Click 'Continue' to begin."
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Each click runs exactly one stage chosen by _CurrentStep; stage 5 goes to
        ' CopyNInstallStep7.
        If _CurrentStep = 0 Then
            Me.CopyNInstall()
        ElseIf _CurrentStep = 1 Then
            Me.CopyNInstallStep2()
        ElseIf _CurrentStep = 2 Then
            Me.CopyNInstallStep3()
        ElseIf _CurrentStep = 3 Then
            Me.CopyNInstallStep4()
        ElseIf _CurrentStep = 4 Then
            Me.CopyNInstallStep5()
        ElseIf _CurrentStep = 5 Then
            Me.CopyNInstallStep7()
        End If

        ' The counter moves on after every click whether or not the stage succeeded; a failed
        ' stage closes the form, so later stages are not reached from the same form.
        _CurrentStep += 1
    End Sub

    ''' <summary>
    ''' Used by the polling loops after a long wait: Yes returns True so the caller keeps polling
    ''' with a fresh count, No returns False so the caller aborts the stage. If showing the box
    ''' throws, the error is logged and the Boolean default False is returned.
    ''' </summary>
    Public Function checkPDAStatus() As Boolean
        Try
            If MessageBox.Show("Please check your PDA. Once it has finished installing the current piece of software, rebooted if necessary, and is synched click YES." & vbCrLf & "Click No to exit the installation", "Delay in PDA Install.", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Report error.
            LogExceptionInFunction(ex, False)
        Finally
        End Try
    End Function

    'A method to get the status of Active sync in the PDA
    Public Function getActivesyncStatus() As Long
        Try
            ' Device id results 0 and 1 both map to 0; any other value is returned by calling
            ' CeGetDeviceId a second time, so the result comes from that second call. If a call
            ' throws, the error is logged and the Long default 0 is returned.
            Select Case CeGetDeviceId()
                Case 0
                    getActivesyncStatus = 0
                Case 1
                    getActivesyncStatus = 0
                Case Else
                    getActivesyncStatus = CeGetDeviceId()
            End Select

        Catch ex As Exception
            ' Report error.
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    'A reference to the Pinvoke interface to determine the status of activesync
    Private Declare Function CeGetDeviceId Lib "ceutil" () As Integer

    ''' <summary>
    ''' Stage 0: the cabs stay in \Temp after this stage so stages 1 to 4 can install them, in the
    ''' order they are copied here except that the Compact Framework cab is installed first.
    ''' </summary>
    Private Sub CopyNInstall()
        ' Folder of the running assembly, cut at its last backslash; for C:\App\Setup.exe this
        ' gives C:\App, and sources such as C:\App\PDAFiles\sql.ppc3.arm.CAB.
        Dim CurrentPath As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        Dim MyCurDir As String = CurrentPath.Substring(0, CurrentPath.LastIndexOf("\"))
        Dim MyRapi As New RAPI
        Try
            lblInstallInfo.Text = vbCrLf & vbCrLf & "Now installing PELTALIN on Your PDA." & vbCrLf & "You must respond promptly to several dialogs on the PDA."
            ' Repaints so the new text shows before the blocking RAPI calls below, which run on
            ' the UI thread.
            Me.Refresh()
            Try
                ' Any connect failure is replaced by an exception with a plain message, which the
                ' outer Catch shows before closing the form.
                MyRapi.Connect(True)
            Catch ex As Exception
                ' This exception gets handled right here not passed to the error handler,
                ' because we want to display a custom message.
                Throw New Exception("Unable to connect to PDA Please make sure PDA is in Cradle and Sync Process has completed.")
            End Try

            ' Continue stays off while the stage runs and is turned back on only if the stage
            ' succeeds.
            btnNext.Enabled = False
            ' The bar runs 1 to 16 and this stage steps it eight times, ending at 9 on success;
            ' the Finally block sets it back to 1 and hides it whatever the outcome.
            ProgressBar.Minimum = 1
            ProgressBar.Maximum = 16
            ProgressBar.Value = 1
            ProgressBar.Step = 1
            ProgressBar.Visible = True
            ProgressBar.PerformStep()

            'Delete leftover files using RAPI interface
            Try
                ' A failed delete is swallowed so the copy below still runs.
                MyRapi.DeleteDeviceFile(MyCurDir & "\PDAFiles\sql.ppc3.arm.CAB")
            Catch ex As Exception
            End Try

            ' Copy cab file to PDA
            MyRapi.CopyFileToDevice(MyCurDir & "\PDAFiles\sql.ppc3.arm.CAB", "\Temp\sql.ppc3.arm.CAB", True)
            ' The copy overwrites any file left from an earlier run; the connection is closed
            ' after each file and reopened for the next.
            MyRapi.Disconnect()
            ProgressBar.PerformStep()

            ' Copy Dlls on to PDA
            MyRapi.Connect(True)
            'Delete leftover files using RAPI interface
            Try
                MyRapi.DeleteDeviceFile(MyCurDir & "\Temp\OpenNETCF.SDF.PPC3.ARM.CAB")
            Catch ex As Exception
            End Try
            ' Copy cab file to PDA
            MyRapi.CopyFileToDevice(MyCurDir & "\PDAFiles\OpenNETCF.SDF.PPC3.ARM.CAB", "\Temp\OpenNETCF.SDF.PPC3.ARM.CAB", True)
            MyRapi.Disconnect()
            ProgressBar.PerformStep()

            MyRapi.Connect(True)
            'Delete leftover files using RAPI interface
            Try
                MyRapi.DeleteDeviceFile(MyCurDir & "\Temp\sqlce30.ppc.wce5.armv4i.CAB")
            Catch ex As Exception
            End Try

            ' Copy cab file to PDA
            MyRapi.CopyFileToDevice(MyCurDir & "\PDAFiles\sqlce30.ppc.wce5.armv4i.CAB", "\Temp\sqlce30.ppc.wce5.armv4i.CAB", True)
            MyRapi.Disconnect()
            ProgressBar.PerformStep()

            MyRapi.Connect(True)
            'Delete leftover files using RAPI interface
            Try
                MyRapi.DeleteDeviceFile(MyCurDir & "\Temp\NETCFv2.wm.armv4i.cab")
            Catch ex As Exception
            End Try

            ' Copy cab file to PDA
            MyRapi.CopyFileToDevice(MyCurDir & "\PDAFiles\NETCFv2.wm.armv4i.cab", "\Temp\NETCFv2.wm.armv4i.cab", True)
            MyRapi.Disconnect()
            ProgressBar.PerformStep()


            MyRapi.Connect(True)
            'Delete leftover files using RAPI interface
            Try
                MyRapi.DeleteDeviceFile(MyCurDir & "\Temp\PDACab.CAB")
            Catch ex As Exception
            End Try

            'Copy cab file to PDA
            MyRapi.CopyFileToDevice(MyCurDir & "\PDAFiles\PDACab.CAB", "\Temp\PDA_IO_Cab.CAB", True)
            ' PDACab.CAB lands on the device as PDA_IO_Cab.CAB, the name CopyNInstallStep5
            ' installs and polls for.
            MyRapi.Disconnect()
            ProgressBar.PerformStep()

            ' Create folders on PDA
            MyRapi.Connect(True)
            Try
                ' Removes the existing PELTALIN folder, which loses any data kept there on the
                ' device. This is the loss the closing message warns about on reinstall.
                MyRapi.RemoveDeviceDirectory("\My Documents\PELTALIN", True)
            Catch ex As Exception
                ' A failure to remove is only logged, so the folders below are still created.
                LogWarning(ex)
            End Try

            Try
                MyRapi.CreateDeviceDirectory("\My Documents\PELTALIN")
            Catch ex As Exception
                ' Just a warning, processing is allowed to continue.
                LogWarning(ex)
            End Try

            Try
                ' Created after its parent; a failure is logged the same way.
                MyRapi.CreateDeviceDirectory("\My Documents\PELTALIN\Temp")
            Catch ex As Exception
                LogWarning(ex)
            End Try
            MyRapi.Disconnect()
            ProgressBar.PerformStep()


            ' Install PELTALIN on PDA
            Dim iRap As Integer = 0
            MyRapi.Connect(True)

            lblInstallInfo.Text = "Your PDA should be asking to restart. " & vbCrLf & "Allow the PDA to restart. " & vbCrLf & "After the PDA has restarted and after ActiveSync is finished synchronizing, " & vbCrLf & "or after you have responded to all dialogs on the PDA, click 'Continue...'"

            ' wceload is started without waiting for it; the label set above tells the user the
            ' device may restart.
            MyRapi.CreateProcess("\Windows\wceload.exe", "\Temp\NETCFv2.wm.armv4i.cab")

            ' The loop treats the cab disappearing from \Temp as the sign that the install
            ' finished, so it keeps going while the file remains unless the user answers No.
            Do While MyRapi.DeviceFileExists("\Temp\NETCFv2.wm.armv4i.cab")

                Call PDASetupUtilities.wait(1)
                iRap += 1
                ' The user is asked after 180 passes; Yes sets iRap to 1, so the next prompt comes
                ' 179 passes later. No disconnects and throws to the outer Catch.
                If iRap = 180 Then
                    If checkPDAStatus() = False Then
                        MyRapi.Disconnect()
                        Throw New Exception("Error Installing NETCFv2.wm.armv4i.cab " & vbCrLf & "Try again. Make sure you have responded to all dialogs on the PDA before you click 'Continue...'.")
                    Else
                        iRap = 1
                    End If
                End If
            Loop

            MyRapi.Disconnect()
            ProgressBar.PerformStep()

            ' Reached only if every step above succeeded.
            btnNext.Enabled = True
        Catch exp As Exception
            LogWarning(exp)
            ' Any failure in the stage, including the rethrown connect error or a No at the
            ' prompt, is logged and shown here, and the form closes, abandoning the remaining
            ' stages.
            MessageBox.Show(exp.Message & vbCrLf & "Error intalling FEAT_PPC2 to PDA.", "Contoso Mapping frmPdaSetup Copy Cab Files")
            Me.Close()
        Finally
            ' Runs on success too, so the bar is hidden between stages.
            ProgressBar.Value = 1
            ProgressBar.Visible = False
        End Try
    End Sub


    ''' <summary>
    ''' Stage 1: installs the sql.ppc3 cab copied in stage 0, with the same launch, poll and prompt
    ''' pattern as stage 0.
    ''' </summary>
    Sub CopyNInstallStep2()
        Dim MyRapi As New RAPI

        Try
            btnNext.Enabled = False
            ' Install PELTALIN on PDA
            Dim iRap As Integer = 0
            MyRapi.Connect(True)

            MyRapi.CreateProcess("\Windows\wceload.exe", "\Temp\sql.ppc3.arm.CAB")

            Do While MyRapi.DeviceFileExists("\Temp\sql.ppc3.arm.CAB")
                Call PDASetupUtilities.wait(1)
                iRap += 1
                ' In this stage the first prompt comes after 30 passes, and after a Yes the next
                ' comes 29 passes later.
                If iRap = 30 Then
                    If checkPDAStatus() = False Then
                        MyRapi.Disconnect()
                        Throw New Exception("Error Installing sqlce.ppc3.arm.CAB" & vbCrLf & "Try again. Make sure you have responded to all dialogs on the PDA before you click 'Continue...'.")
                    Else
                        iRap = 1
                    End If
                End If
            Loop

            MyRapi.Disconnect()
            ProgressBar.PerformStep()

            ' The number of leading line breaks in this text grows by one each stage, from one
            ' here to four in stage 4, so the text starts lower in the label each time.
            lblInstallInfo.Text = vbCrLf & "After you have responded to all " & vbCrLf & "dialogs on the PDA, and it has finished installing the software, click 'Continue...'"
            btnNext.Enabled = True
        Catch exp As Exception
            LogWarning(exp)
            MessageBox.Show(exp.Message & vbCrLf & "Error intalling FEAT_PPC2 to PDA.", "Contoso Mapping frmPdaSetup Copy Cab Files")
            Me.Close()
        Finally
            ProgressBar.Value = 1
            ProgressBar.Visible = False
        End Try
    End Sub


    ''' <summary>
    ''' Stage 2: installs the OpenNETCF.SDF cab copied in stage 0.
    ''' </summary>
    Sub CopyNInstallStep3()

        Dim MyRapi As New RAPI
        ' Not initialised, so it starts at the Integer default 0.
        Dim iRap As Integer

        Try
            btnNext.Enabled = False
            ' Copy Dlls on to PDA
            MyRapi.Connect(True)

            MyRapi.CreateProcess("\Windows\wceload.exe", "\Temp\OpenNETCF.SDF.PPC3.ARM.CAB")

            Do While MyRapi.DeviceFileExists("\Temp\OpenNETCF.SDF.PPC3.ARM.CAB")

                Call PDASetupUtilities.wait(1)
                iRap += 1
                If iRap = 30 Then
                    If checkPDAStatus() = False Then
                        MyRapi.Disconnect()
                        Throw New Exception("Error Installing OpenNETCF.SDF.PPC3.ARM.CAB" & vbCrLf & "Try again. Make sure you have responded to all dialogs on the PDA before you click 'Continue...'.")
                    Else
                        iRap = 1
                    End If
                End If

            Loop

            MyRapi.Disconnect()
            ProgressBar.PerformStep()
            iRap = 0

            lblInstallInfo.Text = vbCrLf & vbCrLf & "After you have responded to all " & vbCrLf & "dialogs on the PDA, and it has finished installing the software, click 'Continue...'"
            btnNext.Enabled = True
        Catch exp As Exception
            LogWarning(exp)
            MessageBox.Show(exp.Message & vbCrLf & "Error intalling FEAT_PPC2 to PDA.", "Contoso Mapping frmPdaSetup Copy Cab Files")
            Me.Close()
        Finally
            ProgressBar.Value = 1
            ProgressBar.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Stage 3: installs the sqlce30 cab, with the same 30-pass prompt and closing steps as stage
    ''' 1.
    ''' </summary>
    Sub CopyNInstallStep4()

        Dim MyRapi As New RAPI

        Try
            btnNext.Enabled = False
            ' Install PELTALIN on PDA
            Dim iRap As Integer = 0
            MyRapi.Connect(True)

            MyRapi.CreateProcess("\Windows\wceload.exe", "\Temp\sqlce30.ppc.wce5.armv4i.CAB")

            Do While MyRapi.DeviceFileExists("\Temp\sqlce30.ppc.wce5.armv4i.CAB")
                Call PDASetupUtilities.wait(1)
                iRap += 1
                If iRap = 30 Then
                    If checkPDAStatus() = False Then
                        MyRapi.Disconnect()
                        Throw New Exception("Error Installing sqlce30.ppc.wce5.armv4i.CAB" & vbCrLf & "Try again. Make sure you have responded to all dialogs on the PDA before you click 'Continue...'.")
                    Else
                        iRap = 1
                    End If
                End If
            Loop

            MyRapi.Disconnect()
            ProgressBar.PerformStep()

            lblInstallInfo.Text = vbCrLf & vbCrLf & vbCrLf & "After you have responded to all " & vbCrLf & "dialogs on the PDA, and it has finished installing the software, click 'Continue...'"
            btnNext.Enabled = True
        Catch exp As Exception
            LogWarning(exp)
            MessageBox.Show(exp.Message & vbCrLf & "Error intalling FEAT_PPC2 to PDA.", "Contoso Mapping frmPdaSetup Copy Cab Files")
            Me.Close()
        Finally
            ProgressBar.Value = 1
            ProgressBar.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Stage 4: installs the application cab copied as PDA_IO_Cab.CAB, then adds a Start Menu
    ''' shortcut to PDA.exe.
    ''' </summary>
    Sub CopyNInstallStep5()

        Dim MyRapi As New RAPI

        Try
            btnNext.Enabled = False
            ' Install PELTALIN on PDA
            Dim iRap As Integer = 0
            MyRapi.Connect(True)

            MyRapi.CreateProcess("\Windows\wceload.exe", "\Temp\PDA_IO_Cab.CAB")

            Do While MyRapi.DeviceFileExists("\Temp\PDA_IO_Cab.CAB")
                Call PDASetupUtilities.wait(1)
                iRap += 1
                If iRap = 30 Then
                    If checkPDAStatus() = False Then
                        MyRapi.Disconnect()
                        Throw New Exception("Error Installing PDA_IO_Cab.CAB" & vbCrLf & "Try again. Make sure you have responded to all dialogs on the PDA before you click 'Continue...'.")
                    Else
                        iRap = 1
                    End If
                End If

            Loop

            Try
                ' A failed shortcut is logged with a fixed message, and the stage still finishes
                ' as a success.
                MyRapi.CreateDeviceShortcut("\Windows\Start Menu\Programs\PELTALIN PDA.lnk", "\Progra~1\PELTALIN_PDA\PDA.exe")
            Catch ex As Exception
                LogWarning("Could not create shortcut")
            End Try

            MyRapi.Disconnect()
            ProgressBar.PerformStep()


            lblInstallInfo.Text = vbCrLf & vbCrLf & vbCrLf & vbCrLf & "After you have responded to all " & vbCrLf & "dialogs on the PDA, and it has finished installing the software, click 'Continue...'"
            btnNext.Enabled = True
        Catch exp As Exception
            LogWarning(exp)
            MessageBox.Show(exp.Message & vbCrLf & "Error intalling FEAT_PPC2 to PDA.", "Contoso Mapping frmPdaSetup Copy Cab Files")
            Me.Close()
        Finally
            ProgressBar.Value = 1
            ProgressBar.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Stage 5: does no device work; it sets the closing text, announces completion and closes the
    ''' form, so no further stage can run.
    ''' </summary>
    Sub CopyNInstallStep7()

        Dim MyRapi As New RAPI

        Try
            btnNext.Enabled = False
            lblInstallInfo.Text = "PELTALIN PDA needs to be installed on each PDA only once." & vbCrLf & "(You can, however, reinstall PELTALIN PDA, but you will lose all existing data on the PDA.)" & vbCrLf & "Use this form to upgrade the PDA to the current version."
            btnNext.Enabled = True
            ' The message box blocks, so the form closes only after the user dismisses it.
            MessageBox.Show("PELTALIN PDA is installed on the PDA", "Finished")
            Me.Close()
        Catch exp As Exception
            LogWarning(exp)
            MessageBox.Show(exp.Message & vbCrLf & "Error intalling FEAT_PPC2 to PDA.", "Contoso Mapping frmPdaSetup Copy Cab Files")
            Me.Close()
        Finally
            ProgressBar.Value = 1
            ProgressBar.Visible = False
        End Try

    End Sub


End Class
