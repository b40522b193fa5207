Namespace My

    ''' <summary>
    ''' The program's start: the command line, the Snapshot database (frmDBSettings until it
    ''' connects, Cancel ends) and the login; only a successful login goes on to frmMain.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            ' The application ends when frmMain closes; a cancelled Startup ends it before frmMain
            ' is ever shown.
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FendeVik.frmMain
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            CommandLineParameters.CheckParameters()
            Dim oDatabase As Database = Database.Instance
            oDatabase.LoadSettings()
            ' ConnectToDatabase(True) shows its own error popup on each failure, so the loop
            ' offers frmDBSettings again until a connect succeeds; Cancel in that dialog ends
            ' startup.
            Do Until oDatabase.ConnectToDatabase(True)
                Using oDBSettings As New frmDBSettings
                    If oDBSettings.ShowDialog() = DialogResult.Cancel Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End Using
                ' Settings are read again so that the next attempt picks up anything changed
                ' through the dialog.
                oDatabase.LoadSettings()
            Loop
            Using oLogin As New frmLogin
                ' Only an OK login lets startup go on to frmMain; closing the login any other way
                ' cancels it.
                e.Cancel = (oLogin.ShowDialog() <> DialogResult.OK)
            End Using
        End Sub

    End Class

End Namespace
