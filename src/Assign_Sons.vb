' Lets the user edit each button's name, colour and sound, stored in the Lite configuration file
' in My Documents. Loading makes sure that file exists and fills the grid from it. Clicking the
' sound column picks a file, and saving rewrites the whole file from the grid. Saving and closing
' both ask Sound_Launcher to rebuild its buttons, using the count and display type parsed from the
' Nb_Btn setting.
Imports System.IO

Public Class Assign_Sons

    Dim Setting_Btn As String = My.Settings.Nb_Btn
    ''' <summary>
    ''' The setting must hold a count and a display type separated by a dot: "12.X" gives Nb_Btn 12
    ''' and Type_Affichage "X". Without a dot, reading str(1) fails when the form is created.
    ''' </summary>
    Dim str() As Object = Setting_Btn.Split(".")
    Dim Nb_Btn As Integer = str(0)
    Dim Type_Affichage As String = str(1)

    Private Sub Assign_Sons_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Sound_Launcher.ReorgForm(Nb_Btn, Type_Affichage)
        Sound_Launcher.TableLayoutPanel1.Visible = True
    End Sub

    Private Sub Assign_Sons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Conf_Line, Btn_Num, Btn_Name, Btn_Color, Btn_Sound As String
        Dim Conf_File As String = ""

        Try
            ' Uses an existing Lite file first. Otherwise it seeds one from the full-version file
            ' if that exists, or from the SongListbak resource text.
            If (My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg") = False) Then
                If (My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher.cfg")) Then
                    System.IO.File.Copy(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher.cfg", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg")
                    Conf_File = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg"
                Else
                    Conf_File = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg"
                    Dim fs2 As New System.IO.StreamWriter(Conf_File)
                    fs2.Close()
                    System.IO.File.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg", My.Resources.SongListbak)
                End If
            Else
                Conf_File = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg"
            End If
        Catch ex As Exception
            MessageBox.Show("Erreur lors de la création du fichier de configuration : " & ex.Message)
            Exit Sub
        End Try

        Dim read As New System.IO.StreamReader(Conf_File)
        Do While read.Peek <> -1
            Conf_Line = read.ReadLine
            ' Saved lines use "//" between fields, so splitting on "/" leaves empty items between
            ' them: "3//Red//C:\a.wav//Kick" gives index 0 "3", 2 "Red", 4 "C:\a.wav" and 6
            ' "Kick".
            Dim strArray() As String = Conf_Line.Split("/")
            Dim Num As Integer = Val(strArray(0))

            ' With Full at 0, only lines whose Val number is below 11 appear, and a line starting
            ' with a non-number counts as 0. With Full at 1 every line appears; any other value
            ' shows none.
            If My.Settings.Full = 0 And Num < 11 Then
                Btn_Num = strArray(0)
                Btn_Name = ""
                Btn_Color = ""
                Btn_Sound = ""
                Try
                    ' Each field is read on its own, so a short line leaves the missing fields
                    ' empty instead of losing the row.
                    Btn_Name = strArray(6)
                    If Btn_Name = "NoName" Then
                        Btn_Name = ""
                    End If
                Catch ex As Exception
                End Try
                Try
                    Btn_Color = strArray(2)
                Catch ex As Exception
                End Try
                Try
                    Btn_Sound = strArray(4)
                Catch ex As Exception
                End Try

                Me.DataGridView1.Rows.Add(Btn_Num, Btn_Name, Btn_Color, Btn_Sound)
            ElseIf My.Settings.Full = 1 Then
                Btn_Num = strArray(0)
                Btn_Name = ""
                Btn_Color = ""
                Btn_Sound = ""
                Try
                    Btn_Name = strArray(6)
                    If Btn_Name = "NoName" Then
                        Btn_Name = ""
                    End If
                Catch ex As Exception
                End Try
                Try
                    Btn_Color = strArray(2)
                Catch ex As Exception
                End Try
                Try
                    Btn_Sound = strArray(4)
                Catch ex As Exception
                End Try

                Me.DataGridView1.Rows.Add(Btn_Num, Btn_Name, Btn_Color, Btn_Sound)
            End If
        Loop
        read.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Only the sound column opens a picker; header clicks have RowIndex -1.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 3 Then
            Dim iRow As Integer = e.RowIndex
            Dim myStream As Stream = Nothing
            Dim openFileDialog1 As New OpenFileDialog()

            ' "Aucun" marks a button with no sound, so browsing starts in My Music; otherwise it
            ' starts from the stored path.
            If Me.DataGridView1.Rows(iRow).Cells(3).Value = "Aucun" Then
                openFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyMusic
            Else
                openFileDialog1.InitialDirectory = Me.DataGridView1.Rows(iRow).Cells(3).Value
            End If

            openFileDialog1.Filter = "All files (*.*)|*.*"
            openFileDialog1.FilterIndex = 2
            openFileDialog1.RestoreDirectory = True

            If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Try
                    ' The chosen file is opened only to check that it can be read before its path
                    ' is stored.
                    myStream = openFileDialog1.OpenFile()
                    If (Not (myStream Is Nothing)) Then
                        Me.DataGridView1.Rows(iRow).Cells(3).Value = openFileDialog1.FileName
                    End If
                Catch Ex As Exception
                    MessageBox.Show("Impossible de lire ce fichier. Erreur : " & Ex.Message)
                Finally
                    If (myStream IsNot Nothing) Then
                        myStream.Close()
                    End If
                End Try
            Else
                ' Cancelling the dialog resets the sound to "Aucun".
                Me.DataGridView1.Rows(iRow).Cells(3).Value = "Aucun"
            End If
        End If
    End Sub

    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Dim write As System.IO.StreamWriter = Nothing
        Try
            ' The file is overwritten with exactly the grid rows, so lines left out by the Lite
            ' filter on load are not written back.
            write = New System.IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg")
            Dim conf_line As String
            For Each Row As DataGridViewRow In Me.DataGridView1.Rows
                Dim Btn_Name As Object = Row.Cells(1).Value
                ' A blank name is written as "NoName", which the load step turns back into an
                ' empty string.
                If Row.Cells(1).Value = "" Then
                    Btn_Name = "NoName"
                End If

                conf_line = Row.Cells(0).Value & "//" & Row.Cells(2).Value & "//" & Row.Cells(3).Value & "//" & Btn_Name
                write.WriteLine(conf_line)
            Next
            write.Close()

            Sound_Launcher.ReorgForm(Nb_Btn, Type_Affichage)
            Sound_Launcher.TableLayoutPanel1.Visible = True

            MsgBox("Enregistrement effectué avec succès." & vbCrLf & "Le fichier de configuration (Config_Sound_Launcher_Lite.cfg) a été copié dans votre dossier 'Mes Documents'.")

            Me.Close()
        Catch ex As Exception
            ' Closing the writer releases the file, and the form stays open for another try.
            If write IsNot Nothing Then write.Close()
            MessageBox.Show("Problème lors de l'enregistrement. Message d'erreur : " & ex.Message)
        End Try
    End Sub
End Class
