' Fills three labels on form load with titlestr, the running application's product version and
' infostr.
Option Strict On
Imports DevExpress.XtraEditors

Public Class AboutMeForm

    Private Sub AboutMeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelControl1.Text = titlestr
        LabelControl4.Text = Application.ProductVersion
        LabelControl6.Text = infostr
    End Sub
End Class
