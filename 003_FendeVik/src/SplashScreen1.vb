''' <summary>The splash shown while the program starts; UpdateLabel sets the text under the name.</summary>
Public Class SplashScreen1
    Inherits DevExpress.XtraSplashScreen.SplashScreen

    Public Enum SplashScreenCommand
        UpdateLabel
    End Enum

    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTitle As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Both labels are built in code and placed at fixed coordinates.
    ''' </summary>
    Public Sub New()
        lblTitle = New DevExpress.XtraEditors.LabelControl() With {.Text = "Snapshot", .Location = New Point(20, 20), .AutoSize = True}
        ' Only the size changes; the title keeps the label's default font family.
        lblTitle.Font = New Font(lblTitle.Font.FontFamily, 20)
        lblStatus = New DevExpress.XtraEditors.LabelControl() With {.Text = "Starting...", .Location = New Point(20, 90), .AutoSize = True}
        ClientSize = New Size(400, 130)
        Controls.Add(lblTitle)
        Controls.Add(lblStatus)
    End Sub

    ''' <summary>
    ''' The base handling runs first, then UpdateLabel is applied; other commands reach only the
    ''' base class.
    ''' </summary>
    Public Overrides Sub ProcessCommand(cmd As [Enum], arg As Object)
        MyBase.ProcessCommand(cmd, arg)
        If CType(cmd, SplashScreenCommand) = SplashScreenCommand.UpdateLabel Then
            ' arg is turned into text with ToString, so an UpdateLabel command needs an argument
            ' that is not Nothing.
            lblStatus.Text = arg.ToString
        End If
    End Sub

End Class
