''' <summary>
''' Tells how many new disclosures came in. frmMain sets UpdateCountAll before it shows this form.
''' </summary>
Public Class frmAlert

    Private Sub frmAlert_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblCount.Text = "新着の開示情報が " & CStr(UpdateCountAll) & " 件あります"
    End Sub

End Class
