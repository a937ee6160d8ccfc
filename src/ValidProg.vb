Imports System.IO
Imports System.Deployment.Application

Public Class ValidProg

    ''' <summary>
    ''' The code is written as typed to valappSL.cfg, the file that Sound_Launcher_Load reads. It is
    ''' judged there, at the next start, not here.
    ''' </summary>
    Private Sub Btn_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Valider.Click
        Dim Cnstr As String = ApplicationDeployment.CurrentDeployment.DataDirectory + "\valappSL.cfg"
        Try
            ' A valid code left the file hidden, and a hidden file can't be overwritten.
            If File.Exists(Cnstr) Then
                File.SetAttributes(Cnstr, FileAttributes.Normal)
            End If
            File.WriteAllText(Cnstr, Txt_Code.Text)
            MessageBox.Show("Le code d'activation a été enregistré." + vbNewLine + "Il sera contrôlé au prochain démarrage du programme.", "Sound Launcher - Validation du programme", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Problème lors de l'enregistrement. Message d'erreur : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sound_Launcher_Load disables the main window while this form is open. Closing it, saved or
    ''' not, gives the main window back.
    ''' </summary>
    Private Sub ValidProg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Sound_Launcher.Enabled = True
    End Sub
End Class
