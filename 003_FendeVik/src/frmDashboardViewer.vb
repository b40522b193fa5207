' Shows a dashboard in a DevExpress DashboardViewer and can reload its data on a timer. When the
' viewer asks for a data connection, the request goes to the shared BusSysDatabase instance along
' with DashboardID. The refresh period comes from txtRefreshTime in minutes and is read when
' auto-refresh is turned on, when the box is validated and on every tick. HasLoaded and HasErrored
' record viewer events so that other code can read them. When the form is first shown,
' command-line settings can start auto-refresh.
Imports FendeVik.FendeVik.Common

Public Class frmDashboardViewer

    Dim oBusSysDatabase As BusSysDatabase = BusSysDatabase.Instance

    ''' <summary>
    ''' This is read when the viewer raises ConfigureDataConnection, so it must be set before data
    ''' loads. Until then it is 0.
    ''' </summary>
    Private _DashboardID As Integer

    Public Property DashboardID() As Integer
        Get
            Return _DashboardID
        End Get
        Set(ByVal value As Integer)
            _DashboardID = value
        End Set
    End Property

    Private Sub DashboardViewer1_ConfigureDataConnection(sender As Object, e As DevExpress.DashboardCommon.DashboardConfigureDataConnectionEventArgs) Handles DashboardViewer1.ConfigureDataConnection
        ' The event arguments are passed on as they are, so any connection changes are made inside
        ' HandleDashboardConnection.
        oBusSysDatabase.HandleDashboardConnection(e, _DashboardID)
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub chkAutoRefresh_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutoRefresh.CheckedChanged

        If chkAutoRefresh.Checked = True Then

            ' The box holds minutes and the timer needs milliseconds. For example, "5" gives 5 *
            ' 60 * 1000 = 300000.
            timerRefresh.Interval = CInt(txtRefreshTime.Text) * 60 * 1000
            timerRefresh.Enabled = True

        Else

            timerRefresh.Enabled = False

        End If

    End Sub

    Private Sub timerRefresh_Tick(sender As System.Object, e As System.EventArgs) Handles timerRefresh.Tick

        ' The timer stays off while ReloadData runs, so no tick can start another reload before
        ' this one finishes.
        timerRefresh.Enabled = False

        Try
            DashboardViewer1.ReloadData()
        Catch ex As Exception
            ' A failed reload is only logged. The timer is still turned back on below, so the
            ' refresh cycle goes on.
            Logger.errorlog(ex.Message.ToString)
        End Try

        ' The interval is read again on every tick, so an edited value applies from the next
        ' cycle.
        ' A value that cannot be read keeps the current interval.
        Try
            timerRefresh.Interval = CInt(txtRefreshTime.Text) * 60 * 1000
        Catch ex As Exception
        End Try
        timerRefresh.Enabled = True

    End Sub

    Private Sub txtRefreshTime_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtRefreshTime.Validating

        Dim value As Integer

        Try
            ' If CInt cannot convert the text, it throws. That cancels validation and keeps focus
            ' in the box. A value that converts is applied to the interval at once, even if
            ' auto-refresh is off.
            value = CInt(Me.txtRefreshTime.Text)
            timerRefresh.Interval = CInt(txtRefreshTime.Text) * 60 * 1000
            e.Cancel = False
        Catch ex As Exception
            Common.Popup("The timer refresh value must be a valid number", "Timer refresh value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End Try

    End Sub

    Private Sub frmDashboardViewer_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub DashboardViewer1_CustomParameters(sender As Object, e As DevExpress.DashboardCommon.CustomParametersEventArgs) Handles DashboardViewer1.CustomParameters

    End Sub

    ''' <summary>
    ''' This is set by the DashboardLoaded handler and is never reset to False in this form.
    ''' </summary>
    Private _HasLoaded As Boolean = False

    Public Property HasLoaded() As Boolean
        Get
            Return _HasLoaded
        End Get
        Set(ByVal value As Boolean)
            _HasLoaded = value
        End Set
    End Property

    ''' <summary>
    ''' This is set by both the connection-error handler and the data-loading-error handler.
    ''' </summary>
    Private _HasErrored As Boolean = False

    Public Property HasErrored() As Boolean
        Get
            Return _HasErrored
        End Get
        Set(ByVal value As Boolean)
            _HasErrored = value
        End Set
    End Property

    Private Sub DashboardViewer1_DashboardLoaded(sender As Object, e As System.EventArgs) Handles DashboardViewer1.DashboardLoaded
        HasLoaded = True
    End Sub

    Private Sub DashboardViewer1_Load(sender As System.Object, e As System.EventArgs) Handles DashboardViewer1.Load

    End Sub

    Private Sub frmDashboardViewer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmDashboardViewer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub DashboardViewer1_CustomFilterExpression(sender As System.Object, e As DevExpress.DataAccess.CustomFilterExpressionEventArgs) Handles DashboardViewer1.CustomFilterExpression

    End Sub

    Private Sub DashboardViewer1_ConnectionError(sender As System.Object, e As DevExpress.DashboardCommon.DashboardConnectionErrorEventArgs) Handles DashboardViewer1.ConnectionError
        HasErrored = True
        ' Handled and Cancel are both set, so HasErrored is the only trace this form keeps of a
        ' connection failure. No message is shown here.
        e.Handled = True
        e.Cancel = True
    End Sub

    Private Sub DashboardViewer1_DataLoadingError(sender As System.Object, e As DevExpress.DashboardCommon.DataLoadingErrorEventArgs) Handles DashboardViewer1.DataLoadingError
        ' Each error in the batch gets its own popup.
        For Each loadingError As DevExpress.DashboardCommon.DataLoadingError In e.Errors
            Common.PopupError(loadingError.Error.ToString(), "Error loading dashboard data")
        Next
        HasErrored = True
        e.Handled = True
    End Sub

    Private Sub frmDashboardViewer_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        If CommandLineParameters.AutoRunDashboardID <> 0 Then
            If CommandLineParameters.AutoRefreshDashboard = True Then
                ' The text is set before the box is checked because checking it raises
                ' CheckedChanged, and that handler reads this text to set the interval.
                txtRefreshTime.Text = CommandLineParameters.AutoRefreshDashboardTime
                chkAutoRefresh.Checked = True
            End If
            ' Resetting the ID to 0 means the command-line auto-refresh runs only once, not every
            ' time a viewer form is shown later.
            CommandLineParameters.AutoRunDashboardID = 0
        End If

    End Sub

    Private Sub DashboardViewer1_DataLoading(sender As System.Object, e As DevExpress.DashboardCommon.DataLoadingEventArgs) Handles DashboardViewer1.DataLoading

    End Sub

    Private Sub DashboardViewer1_DashboardItemClick(sender As System.Object, e As DevExpress.DashboardWin.DashboardItemMouseActionEventArgs) Handles DashboardViewer1.DashboardItemClick

    End Sub

    Private Sub DashboardViewer1_DashboardItemDoubleClick(sender As System.Object, e As DevExpress.DashboardWin.DashboardItemMouseActionEventArgs) Handles DashboardViewer1.DashboardItemDoubleClick


    End Sub

End Class
