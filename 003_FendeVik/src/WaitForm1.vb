''' <summary>The wait form shown while the web update runs; its description says which step.</summary>
Public Class WaitForm1
    Inherits DevExpress.XtraSplashScreen.WaitForm

    Friend WithEvents lblCaption As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDescription As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' The labels show these defaults until SetCaption or SetDescription is called.
    ''' </summary>
    Public Sub New()
        lblCaption = New DevExpress.XtraEditors.LabelControl() With {.Text = "Please Wait", .Location = New Point(20, 15), .AutoSize = True}
        lblDescription = New DevExpress.XtraEditors.LabelControl() With {.Text = "Loading ...", .Location = New Point(20, 40), .AutoSize = True}
        ClientSize = New Size(320, 70)
        Controls.Add(lblCaption)
        Controls.Add(lblDescription)
    End Sub

    ''' <summary>
    ''' The base implementation runs first, then the text is mirrored into lblCaption, which is what
    ''' the form displays.
    ''' </summary>
    Public Overrides Sub SetCaption(caption As String)
        MyBase.SetCaption(caption)
        lblCaption.Text = caption
    End Sub

    ''' <summary>
    ''' Same pattern for the description: base call first, then lblDescription shows the step text.
    ''' </summary>
    Public Overrides Sub SetDescription(description As String)
        MyBase.SetDescription(description)
        lblDescription.Text = description
    End Sub

End Class
