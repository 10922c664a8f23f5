''' <summary>
''' Shows the running assembly's version in the about box when it loads.
''' </summary>
Public Class frm_about

    Private Sub frm_about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lbl_version.Text = "Version " & My.Application.Info.Version.ToString

    End Sub

End Class
