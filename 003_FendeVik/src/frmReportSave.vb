' Trims leading and trailing spaces from the display text of every cell in the gvAViews and
' gvRViews grid views, without changing the underlying cell values.
Imports DevExpress.XtraGrid.Views.Base

Public Class frmReportSave
    Private Sub gvAViews_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvAViews.CustomColumnDisplayText
        ' Trim removes spaces at both ends only; inner spaces stay.
        e.DisplayText = Trim(e.DisplayText)
    End Sub

    Private Sub gvRViews_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles gvRViews.CustomColumnDisplayText
        e.DisplayText = Trim(e.DisplayText)
    End Sub

End Class
