' Stand-in for DevExpress.XtraEditors.XtraMessageBox: shows a real WinForms message box.
Namespace DevExpress.XtraEditors

    Public NotInheritable Class XtraMessageBox

        Private Sub New()
        End Sub

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

    End Class

End Namespace
