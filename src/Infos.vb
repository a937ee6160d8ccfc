''' <summary>
''' Labels the version as Lite when the Full setting is 0 and as complete otherwise, followed by the
''' application version.
''' </summary>
Public Class Infos
    Private Sub Infos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.Full = 0 Then
            Lbl_version.Text = "Version Lite " & My.Application.Info.Version.ToString
        Else
            Lbl_version.Text = "Version Complète " & My.Application.Info.Version.ToString
        End If
    End Sub
End Class
