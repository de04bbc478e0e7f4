' Gathers maintenance actions in a secondary window. It saves the audit text built by the main
' form's saveData, resets the stored identification settings and opens a QR code form. It also
' launches standard Windows administration tools and adds or removes a startup entry under the
' machine-wide Run registry key. Double-clicking Label2 switches which of two group boxes is
' visible. The startup handlers share appPath, the application folder, so the Run value points at
' PCInfoTaskBar.exe beside it.
Imports System.IO
Public Class Advanced
    Private Sub ALRIROSave_Click(sender As Object, e As EventArgs) Handles ALRIROSave.Click
        Dim DataSave As New SaveFileDialog With {
            .FileName = "Audit",
            .Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*",
            .FilterIndex = 1,
            .RestoreDirectory = True
        }
        ' Both branches write the same text. An existing file is overwritten because append is
        ' False, and a missing one is created, so the result is a fresh file either way.
        If DataSave.ShowDialog() = DialogResult.OK Then
            Dim path = DataSave.FileName
            If File.Exists(path) Then
                Dim sw As New StreamWriter(path, False)
                sw.WriteLine(My.Forms.Main.saveData())
                sw.Close()
            Else
                Dim sw As New StreamWriter(path, True)
                sw.WriteLine(My.Forms.Main.saveData())
                sw.Close()
            End If
        End If
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        Dim msg As MsgBoxResult = MsgBox("This will erase the ALRIRO Support setting files, this cannot be undone. The application will have to reset to save changes. Are you sure you want to continue?", vbQuestion + vbCritical + vbYesNo, "Reset PC Info")
        If msg = vbYes Then
            ' Each identifier goes back to "0000" and EditConfig goes to 0. Save must run before
            ' the process exits, or the reset would be lost.
            My.Settings.PCNum = "0000"
            My.Settings.CompanyNum = "0000"
            My.Settings.LocaleNum = "0000"
            My.Settings.AssetNum = "0000"
            My.Settings.EditConfig = 0
            My.Settings.Save()
            MsgBox("The application has to restart to save changes," + vbNewLine + "please reopen it to continue", vbInformation, "Reset PC Info")
            ' ExitThread ends this thread's message loop, so the user reopens the application with
            ' the reset values.
            Application.ExitThread()
        End If
    End Sub

    Private Sub QRCodeButton_Click(sender As Object, e As EventArgs) Handles QRCodeButton.Click
        ' Each click creates a new QRForm, so several can be open at once.
        Dim QRWindow As New QRForm
        QRWindow.Show()
    End Sub

    Private Sub TaskMgrButton_Click(sender As Object, e As EventArgs) Handles TaskMgrButton.Click
        ' Process.Start finds these executable names through the system search path.
        System.Diagnostics.Process.Start("taskmgr.exe")
    End Sub

    Private Sub EventViewButton_Click(sender As Object, e As EventArgs) Handles EventViewButton.Click
        System.Diagnostics.Process.Start("eventvwr.exe")
    End Sub

    Private Sub MsInfoButton_Click(sender As Object, e As EventArgs) Handles MsInfoButton.Click
        System.Diagnostics.Process.Start("msinfo32.exe")
    End Sub

    Private Sub RegEditButton_Click(sender As Object, e As EventArgs) Handles RegEditButton.Click
        System.Diagnostics.Process.Start("Regedit.exe")
    End Sub

    Private Sub MMCButton_Click(sender As Object, e As EventArgs) Handles MMCButton.Click
        System.Diagnostics.Process.Start("mmc.exe")
    End Sub

    Private Sub CmdButton_Click(sender As Object, e As EventArgs) Handles CmdButton.Click
        System.Diagnostics.Process.Start("Cmd.exe")
    End Sub

    Private Sub AdvancedDoubleClick(sender As Object, e As EventArgs) Handles Label2.DoubleClick
        ' After each double-click exactly one of the two boxes is visible. If both start hidden,
        ' the first double-click shows GroupBox1.
        If GroupBox1.Visible Then
            GroupBox1.Visible = False
            GroupBox2.Visible = True
        Else
            GroupBox1.Visible = True
            GroupBox2.Visible = False
        End If
    End Sub

    Dim appPath As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' The attribute demands that the current principal be in the Administrators role before the
    ''' handler runs.
    ''' </summary>
    <System.Security.Permissions.PrincipalPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, Role:="Administrators")>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Passing True opens the key for writing. SetValue creates or replaces "PC Info", so
            ' repeated clicks leave one entry.
            Dim rk As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            rk.SetValue("PC Info", appPath & "\PCInfoTaskBar.exe")
            rk.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Startup")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Writing under HKLM needs administrator rights: without them the failure is shown. False
        ' makes DeleteValue do nothing when "PC Info" is absent.
        Try
            Dim rk As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            rk.DeleteValue("PC Info", False)
            rk.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Startup")
        End Try
    End Sub
End Class
