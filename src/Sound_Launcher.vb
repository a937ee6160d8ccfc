' Main window of a sound and media launcher. It builds a grid of 10 to 50 numbered buttons, and
' each button opens the file assigned to it in a slash-separated config file in My Documents. On
' load it checks an activation file in the deployment data directory: the first 12 characters must
' equal a machine code built by genCode, and the last 32 must appear in the regapp resource.
' CtrlVal then registers the code in a MySQL table, and SendMail may send a notification mail.
' My.Settings.Full decides whether Lite or Full menus are shown, Nb_Btn holds the layout as
' "count.orientation", and Mode selects how AffectSons launches files.
Imports System.IO
Imports System.Deployment.Application
Imports MySql.Data.MySqlClient

Public Class Sound_Launcher
    ''' <summary>
    ''' The layout setting is read and split when the form is constructed, so it must contain a dot.
    ''' For example, "20.v" gives Nb_Btn 20 and Type_Affichage "v", and ReorgForm later receives
    ''' those two values.
    ''' </summary>
    Dim Setting_Btn As String = My.Settings.Nb_Btn
    Dim str As Object() = Setting_Btn.Split(".")
    Dim Nb_Btn As Integer = str(0)
    Dim Type_Affichage As String = str(1)
    ''' <summary>
    ''' Holds the code assembled by genCode between calls. If genCode(0) fails, it returns whatever
    ''' is left here, which is initially empty.
    ''' </summary>
    Private CodeOrdiFinal As String = ""

    ''' <summary>
    ''' Matched by position with noAccent: both hold 53 characters, so character i of accent is
    ''' replaced by character i of noAccent, for example 'É' at position 30 becomes 'E'.
    ''' </summary>
    Const accent As String = "ÀÁÂÃÄÅàáâãäåÒÓÔÕÖØòóôõöøÈÉÊËèéêëÌÍÎÏìíîïÙÚÛÜùúûüÿÑñÇç"
    Const noAccent As String = "AAAAAAaaaaaaOOOOOOooooooEEEEeeeeIIIIiiiiUUUUuuuuyNnCc"
    ''' <summary>
    ''' Each letter here is turned by sansTxtNum into its character code minus 50, for example 'a'
    ''' (97) becomes "47" and 'z' (122) becomes "72", so every letter becomes two digits.
    ''' </summary>
    Const caractere As String = "abcdefghijklmnopqrstuvwxyz"


    ''' <summary>
    ''' Refuses to close the main window while any other form, such as ValidProg or Assign_Sons, is
    ''' still open.
    ''' </summary>
    Private Sub Sound_Launcher_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If My.Application.OpenForms.Count > 1 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Sound_Launcher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CurrentDeployment only works when the application runs as a ClickOnce deployment; it
        ' throws otherwise, and nothing catches it here.
        Dim Deploy As String = ApplicationDeployment.CurrentDeployment.DataDirectory
        Dim regapp, CodeCli, Cnstr As String
        Dim PCname, objShell As Object
        regapp = My.Resources.regapp
        objShell = CreateObject("WScript.Shell")
        ' The activation file is expected to hold the 12-character machine code followed by the
        ' 32-character serial, 44 characters in all.
        Cnstr = Deploy + "\valappSL.cfg"
        If System.IO.File.Exists(Cnstr) Or My.Settings.Full = 1 Then

            CodeCli = My.Computer.FileSystem.ReadAllText(Cnstr)
            ' A stored CodePC always wins. Without one, an online machine uses the MAC address of
            ' its first network interface and an offline one uses the code built from the user and
            ' computer names, so the same PC can yield different codes online and offline.
            If My.Computer.Network.IsAvailable Then
                If My.Settings.CodePC.ToString.Length > 0 Then
                    PCname = My.Settings.CodePC
                Else
                    PCname = genCode(0)
                End If

                If My.Settings.CodePC.ToString.Length > 0 Then
                    PCname = My.Settings.CodePC
                Else
                    PCname = genCode(0)
                End If

            Else
                If My.Settings.CodePC.ToString.Length > 0 Then
                    PCname = My.Settings.CodePC
                Else
                    PCname = genCode(1)
                End If
                If My.Settings.CodePC.ToString.Length > 0 Then
                    PCname = My.Settings.CodePC
                Else
                    PCname = genCode(1)
                End If
            End If
            ' Dashes are removed so the value can be compared with the 12-character prefix. A MAC
            ' address printed by PhysicalAddress.ToString is 12 hex digits, which fits that
            ' length.
            PCname = Replace(PCname, "-", "")
            ' InStr looks for the 32-character serial anywhere inside the regapp text, so any
            ' matching substring counts. This branch and the next differ only in the stored Full
            ' flag, and both go through online registration in CtrlVal before unlocking the full
            ' menus.
            If InStr(1, regapp, Microsoft.VisualBasic.Right(CodeCli, 32)) > 0 And PCname = Microsoft.VisualBasic.Left(CodeCli, 12) And My.Settings.Full = 1 Then
                CtrlVal(CodeCli)
                ' The activation file is hidden only after the serial and the machine code have
                ' both matched.
                File.SetAttributes(Cnstr, FileAttributes.Hidden)
                Full()

            ElseIf InStr(1, regapp, Microsoft.VisualBasic.Right(CodeCli, 32)) > 0 And PCname = Microsoft.VisualBasic.Left(CodeCli, 12) And My.Settings.Full = 0 Then
                CtrlVal(CodeCli)
                File.SetAttributes(Cnstr, FileAttributes.Hidden)
                ' Full is set before Full() so the check at the end of Load keeps the full menus.
                My.Settings.Full = 1
                Full()

            ElseIf InStr(1, regapp, Microsoft.VisualBasic.Right(CodeCli, 32)) > 0 And PCname <> Microsoft.VisualBasic.Left(CodeCli, 12) Then
                MessageBox.Show("L'activation du programme ne semble pas avoir été faite pour cet ordinateur." + vbNewLine + "Veuillez resaisir votre code d'activation.", "Sound Launcher - Validation du programme", MessageBoxButtons.OK, MessageBoxIcon.Error)
                My.Settings.Full = 0
                Lite()
                ' Disables the whole main form, so no sound button can be used while ValidProg
                ' asks for a new code.
                Me.Enabled = False
                ValidProg.Show()

            ElseIf InStr(1, regapp, Microsoft.VisualBasic.Right(CodeCli, 32)) = 0 And PCname = Microsoft.VisualBasic.Left(CodeCli, 12) Then
                MessageBox.Show("Le code d'activation saisi pour cet ordinateur ne semble ne pas être correct." + vbNewLine + "Veuillez resaisir votre code d'activation.", "Sound Launcher - Validation du programme", MessageBoxButtons.OK, MessageBoxIcon.Error)
                My.Settings.Full = 0
                Lite()
                Me.Enabled = False
                ValidProg.Show()

            ElseIf InStr(1, regapp, Microsoft.VisualBasic.Right(CodeCli, 32)) = 0 And PCname <> Microsoft.VisualBasic.Left(CodeCli, 12) Then
                MessageBox.Show("L'activation du programme ne semble pas avoir été faite pour cet ordinateur." + vbNewLine + "Veuillez resaisir votre code d'activation.", "Sound Launcher - Validation du programme", MessageBoxButtons.OK, MessageBoxIcon.Error)
                My.Settings.Full = 0
                Lite()
                Me.Enabled = False
                ValidProg.Show()
            End If
        End If

        ' Uses the values parsed at construction, so a layout changed through the menus takes
        ' effect here only on the next start.
        ReorgForm(Nb_Btn, Type_Affichage)
        TableLayoutPanel1.Visible = True

        ' Reapplies the menu state from the final value of Full, which the validation branches
        ' above may have changed.
        If My.Settings.Full = 0 Then
            Lite()
        Else
            Full()
        End If

        ' Marks the launch mode currently stored in the settings. AffectSons reads the same
        ' setting on each click.
        If My.Settings.Mode = "0" Then
            ALancienneToolStripMenuItem.Image = My.Resources.OK
        Else
            NouvelleToolStripMenuItem.Image = My.Resources.OK
        End If


    End Sub

    ''' <summary>
    ''' Hides the 20 to 50 button layouts, leaving only the 10-button choices, and shows "Passer à
    ''' la version complète", which opens ValidProg.
    ''' </summary>
    Private Sub Lite()
        ToolStripMenuItem_Hor_20.Visible = False
        ToolStripMenuItem_Hor_30.Visible = False
        ToolStripMenuItem_Hor_40.Visible = False
        ToolStripMenuItem_Hor_50.Visible = False

        ToolStripMenuItem_Ver_20.Visible = False
        ToolStripMenuItem_Ver_30.Visible = False
        ToolStripMenuItem_Ver_40.Visible = False
        ToolStripMenuItem_Ver_50.Visible = False

        FullVersionToolStripMenuItem.Visible = True
    End Sub
    ''' <summary>
    ''' Exact inverse of Lite. Neither method touches the 10-button items, so those stay available
    ''' in both modes.
    ''' </summary>
    Private Sub Full()
        ToolStripMenuItem_Hor_20.Visible = True
        ToolStripMenuItem_Hor_30.Visible = True
        ToolStripMenuItem_Hor_40.Visible = True
        ToolStripMenuItem_Hor_50.Visible = True

        ToolStripMenuItem_Ver_20.Visible = True
        ToolStripMenuItem_Ver_30.Visible = True
        ToolStripMenuItem_Ver_40.Visible = True
        ToolStripMenuItem_Ver_50.Visible = True

        FullVersionToolStripMenuItem.Visible = False
    End Sub

    ''' <summary>
    ''' Makes one full pass over the text for each of the 53 accented characters, replacing every
    ''' occurrence, so "Café" becomes "Cafe". The ByRef argument is only read, never changed.
    ''' </summary>
    Private Function sansAccents(ByRef s As String) As String
        Dim S_out As String, i As Integer, car As String
        S_out = s
        ' Boucle de lecture de chaque caractère de la chaîne
        For i = 1 To Len(accent)
            ' On récupère le caractère i de accent
            car = Mid(accent, i, 1)
            ' Si ce caractère existe dans la chaîne
            If InStr(S_out, car) > 0 Then
                ' on le remplace dans la châine par le caractère sans accent présent dans noAccent
                S_out = Replace(S_out, car, Mid(noAccent, i, 1))
            End If
        Next
        Return S_out
    End Function

    ''' <summary>
    ''' Only lowercase letters are converted, and uppercase letters, digits and other characters
    ''' pass through. Since the replacements are digits, a later pass never converts them again, so
    ''' "ab" becomes "4748".
    ''' </summary>
    Private Function sansTxtNum(ByRef s As String) As String
        Dim S_out As String, i As Integer, car As String
        S_out = s
        ' Boucle de lecture de chaque caractère de la chaîne
        For i = 1 To Len(caractere)
            ' On récupère le caractère i de caractere
            car = Mid(caractere, i, 1)
            ' Si ce caractère existe dans la chaîne
            If InStr(S_out, car) > 0 Then
                ' on le remplace dans la chaîne par son code moins 50
                S_out = Replace(S_out, car, Asc(car) - 50)
            End If
        Next
        Return S_out
    End Function

    ''' <summary>
    ''' Type 0 returns the MAC address of the first network interface and type 1 returns a 12-digit
    ''' code from the user and computer names. Any other value returns CodeOrdiFinal unchanged.
    ''' </summary>
    Private Function genCode(ByVal type As Integer) As String
        If type = 0 Then
            Dim nics() As System.Net.NetworkInformation.NetworkInterface
            Dim res As String = ""
            Try
                nics = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                ' Takes the first interface in the order GetAllNetworkInterfaces returns them. Any
                ' exception is swallowed, leaving the previous CodeOrdiFinal.
                res = nics(0).GetPhysicalAddress().ToString
                CodeOrdiFinal = res

            Catch ex As Exception

            End Try

        ElseIf type = 1 Then
            Dim objShell = CreateObject("WScript.Shell")
            Dim str34, strfin, strUser As Object
            Dim str16, strOrdi As String

            ' USERNAME is read from the process environment through the WScript.Shell COM object,
            ' using late binding.
            str34 = objShell.Environment("PROCESS")("USERNAME")
            str34 = StrConv(str34, vbLowerCase)
            str34 = sansAccents(str34)
            str34 = Replace(str34, " ", "")
            str34 = Replace(str34, "-", "")
            ' Keeps the first 4 characters of the cleaned user name and the last 4 of the cleaned
            ' computer name, for example "user" and "office-pc" give "user" and "cepc".
            strUser = Microsoft.VisualBasic.Left(str34, 4)
            strOrdi = My.Computer.Name
            strOrdi = StrConv(strOrdi, vbLowerCase)
            strOrdi = sansAccents(strOrdi)
            strOrdi = Replace(strOrdi, " ", "")
            strOrdi = Replace(strOrdi, "-", "")
            strOrdi = Microsoft.VisualBasic.Right(strOrdi, 4)
            strfin = strUser & strOrdi
            ' Each letter becomes two digits, so "usercepc" becomes "6765516449516249", 16
            ' characters. Digits already in the names stay single, which can shorten the result.
            strfin = sansTxtNum(strfin)
            ' Joins characters 1-3, 4-6, 11-13 and 14-16 of the 16-character string. From the
            ' example above this gives "676" + "551" + "516" + "249" = "676551516249", which fits
            ' the 12-character prefix.
            str16 = Microsoft.VisualBasic.Left(strfin, 3)
            CodeOrdiFinal = str16
            str16 = Microsoft.VisualBasic.Left(strfin, 6)
            str16 = Microsoft.VisualBasic.Right(str16, 3)
            CodeOrdiFinal = CodeOrdiFinal & str16
            str16 = Microsoft.VisualBasic.Right(strfin, 6)
            str16 = Microsoft.VisualBasic.Left(str16, 3)
            CodeOrdiFinal = CodeOrdiFinal & str16
            str16 = Microsoft.VisualBasic.Right(strfin, 3)
            CodeOrdiFinal = CodeOrdiFinal & str16

        End If
        Return CodeOrdiFinal
    End Function

    ''' <summary>
    ''' Registers the activation code in the CtrlAuth table and returns a status code. The values
    ''' are -1 (nothing done), 0 (offline), 2 (already registered), 3/4 (insert stage), 5 (mail
    ''' sent), 6 (mail not sent) and 7 (mail exception). When the registration is accepted it sets
    ''' My.Settings.Full to 1.
    ''' </summary>
    Private Function CtrlVal(ByVal codeVal As String) As Integer
        Dim newId As String = ""
        Dim reponse As DialogResult
        Dim UnlockAtCount As Integer
        UnlockAtCount = -1
        Dim ctrlfichier As Integer
        ctrlfichier = 0

        Dim receptor As Boolean = False
        Dim blencorecreer As String
        Dim Deploy As String = ""
        If My.Computer.Network.IsAvailable Then
            Dim ConfPath As String
            Try
                Try
                    Deploy = ApplicationDeployment.CurrentDeployment.DataDirectory
                Catch ex As Exception
                    MessageBox.Show("Erreur 1 : " & ex.ToString)
                End Try

                ConfPath = Deploy + "\valappSL.cfg"
                Dim testCnt As Integer = 0
                ' The loop runs at most two passes, unless an insert resets the counter. A
                ' database error or a serial held under another ID ends a pass without success.
                While (Not receptor) And (testCnt < 2)

                    testCnt = testCnt + 1
                    If System.IO.File.Exists(ConfPath) Then
                        Deploy = ApplicationDeployment.CurrentDeployment.DataDirectory
                        ConfPath = Deploy + "\valappSL.cfg"
                        ' The file content is preferred over codeVal. Content longer than 44
                        ' characters (12 for the ID plus 32 for the serial) is discarded in favour
                        ' of codeVal.
                        newId = My.Computer.FileSystem.ReadAllText(ConfPath, System.Text.Encoding.UTF8)
                        If newId.ToString.Length > 44 Then
                            newId = codeVal
                        End If
                        ' Records whether an activation file was found. SendMail sends mail only
                        ' when this is 0.
                        ctrlfichier = 1
                    Else
                        newId = codeVal
                        ctrlfichier = 0
                    End If

                    Dim dbcnx As New MySqlConnection, datAdapt As New MySqlDataAdapter
                    Dim reponse1, reponse2, reponse3 As Integer
                    ' The whole code is stored as IDSerial; its first 12 characters become ID and
                    ' its last 32 become Serial.
                    blencorecreer = newId
                    Dim colonneSerial As String = Microsoft.VisualBasic.Right(newId, 32)
                    Dim colonneID As String = Microsoft.VisualBasic.Left(newId, 12)

                    ' Stage marker included in the error message at the catch, so the failing step
                    ' can be identified.
                    Dim WhereConnDB As Integer = 0
                    Try

                        dbcnx.ConnectionString = "Database=<DATABASE_NAME>; Data Source=licensing.example; User Id=<DATABASE_USER>; Password=<DATABASE_PASSWORD>"
                        dbcnx.Open()
                        WhereConnDB = 1

                        Dim SqlCNT As String = "SELECT COUNT(*) FROM CtrlAuth"
                        Dim SqlCTRL As String = "SELECT COUNT(*) FROM CtrlAuth WHERE IDSerial = @IDSerial"
                        Dim SqlCTRLV2 As String = "SELECT COUNT(*) FROM CtrlAuth WHERE Serial = @Serial"
                        Dim SqlINSERT As String = "INSERT INTO CtrlAuth(`IDSerial`, `ID`, `Serial`) VALUES (@IDSerial, @ID, @Serial)"
                        Dim myCommand As MySqlCommand
                        Dim rs As MySqlDataReader
                        WhereConnDB = 2
                        myCommand = New MySqlCommand(SqlCNT, dbcnx)
                        rs = myCommand.ExecuteReader
                        If rs.Read Then
                            ' The count is read as text and converted to Integer by implicit
                            ' conversion.
                            reponse1 = rs.GetString(0)
                        End If
                        rs.Close()

                        WhereConnDB = 3
                        myCommand = New MySqlCommand(SqlCTRL, dbcnx)
                        myCommand.Parameters.AddWithValue("@IDSerial", blencorecreer)
                        rs = myCommand.ExecuteReader
                        If rs.Read Then
                            reponse2 = rs.GetString(0)
                        End If
                        rs.Close()

                        WhereConnDB = 4
                        myCommand = New MySqlCommand(SqlCTRLV2, dbcnx)
                        myCommand.Parameters.AddWithValue("@Serial", colonneSerial)
                        rs = myCommand.ExecuteReader
                        If rs.Read Then
                            reponse3 = rs.GetString(0)
                        End If
                        rs.Close()

                        WhereConnDB = 5
                        ' A new row is inserted only when neither the full code nor the serial
                        ' alone is registered. A serial already stored under a different machine
                        ' ID falls through both branches and counts as a failed attempt.
                        If reponse2 = 0 And reponse3 < 1 Then
                            UnlockAtCount = 3
                            myCommand = New MySqlCommand(SqlINSERT, dbcnx)
                            myCommand.Parameters.AddWithValue("@IDSerial", blencorecreer)
                            myCommand.Parameters.AddWithValue("@ID", colonneID)
                            myCommand.Parameters.AddWithValue("@Serial", colonneSerial)
                            ' The reader is closed at once because a MySQL connection allows only
                            ' one open reader before the next command.
                            rs = myCommand.ExecuteReader
                            rs.Close()

                            WhereConnDB = 6

                            UnlockAtCount = 4
                            ' Resetting the counter while receptor stays False makes the loop run
                            ' again. On that pass the new IDSerial is counted, the ElseIf branch
                            ' sets receptor, and the method ends with UnlockAtCount 2, overwriting
                            ' the 5 or 6 set here.
                            testCnt = 0
                            My.Settings.Full = 1
                            Try
                                ' Called with 4, so SendMail writes the "to verify" comment. Mail
                                ' is sent only when no activation file was found.
                                If SendMail(codeVal, ctrlfichier, UnlockAtCount) = 1 Then
                                    UnlockAtCount = 5
                                Else
                                    UnlockAtCount = 6
                                End If
                            Catch ex As Exception

                            End Try


                        ElseIf reponse2 > 0 Then
                            receptor = True
                            UnlockAtCount = 2
                            My.Settings.Full = 1
                        End If


                    Catch ex As Exception
                        ' The error is reported and the loop continues, so a connection failure
                        ' uses up one of the two attempts.
                        MessageBox.Show("Une erreur est survenue lors de la validation du programme. Veuillez contacter votre administrateur informatique afin de vérifier que le port 3306 (SQL Server) soit bien ouvert pour cet ordinateur." & vbLf & vbLf & "Message ligne " & WhereConnDB & " : " & ex.ToString, "Contrôle validation du programme", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try


                    ' Reached on the second failed pass. The loop then stops, and the user can
                    ' request a manual check by mail.
                    If testCnt > 1 Then
                        MessageBox.Show("Le nombre maximum de tentatives a été atteint, merci de réessayer plus tard.", "Contrôle validation du programme", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        receptor = True

                        Try
                            reponse = MessageBox.Show("Envoyer un mail pour que nous effectuions un contrôle manuel ?", "Sound Launcher", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                            If DialogResult.OK = reponse Then
                                If SendMail(codeVal, ctrlfichier, UnlockAtCount) = 1 Then
                                    UnlockAtCount = 5
                                Else
                                    UnlockAtCount = 6
                                    MsgBox("Une erreur est survenue lors de l'envoi du mail.")
                                End If
                            End If
                        Catch ex As Exception
                            UnlockAtCount = 7
                            MsgBox("Erreur envoi Mail : " & ex.ToString)

                        End Try

                    End If
                End While
            Catch ex As Exception
                MessageBox.Show("Erreur 2 : " & ex.ToString)
            End Try
        Else
            ' Offline, nothing is registered and the method returns 0. The user is told only when
            ' the activation file is missing.
            UnlockAtCount = 0

            Dim ConfPath As String
            Try
                Deploy = ApplicationDeployment.CurrentDeployment.DataDirectory
            Catch ex As Exception
            End Try
            ConfPath = Deploy + "\valappSL.cfg"

            If System.IO.File.Exists(ConfPath) Then
            Else
                MessageBox.Show("L'activation du programme ne peut pas être correctement terminée pour cet ordinateur car il n'est pas connecté à internet." + vbNewLine + "Veuillez redémarrer le programme une fois connecté à internet afin de finaliser l'activation du programme." + vbNewLine + vbNewLine + "Vous pouvez d'ores et déjà utiliser le programme mais, sans l'activation du programme et une connexion internet, vous ne pouvez pas recevoir les mises à jour du programme.", "Sound Launcher - Validation du programme", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        Return UnlockAtCount
    End Function

    ''' <summary>
    ''' Returns 1 only after a mail was actually sent. When CtrlFile is not 0 nothing is sent and
    ''' the default 0 is returned.
    ''' </summary>
    Private Function SendMail(ByVal codeVal As String, ByVal CtrlFile As Integer, ByVal CtrlValOK As Integer) As Integer
        Dim mailMessage As New Net.Mail.SmtpClient
        Dim mymessage As New Net.Mail.MailMessage
        Dim result As Integer
        Dim colonneID, colonneSerial, Comment As String
        mailMessage.Credentials = New System.Net.NetworkCredential("notification@licensing.example", "<SMTP_PASSWORD>")
        Try
            ' SMTP submission on port 587 with SSL enabled.
            mailMessage.Port = 587
            mailMessage.Host = "smtp.gmail.com"
            mailMessage.EnableSsl = True


            mymessage.From = New System.Net.Mail.MailAddress("notification@licensing.example", "Sound Launcher Info")
            mymessage.To.Add("contact@licensing.example")

            If CtrlFile = 0 Then
                ' 4 means CtrlVal has already inserted the row, so the mail asks for a check. Any
                ' other value asks for the code to be added manually.
                If CtrlValOK = 4 Then
                    Comment = "A vérifier si bien présent."
                Else
                    Comment = "A ajouter manuellement."
                End If
                mymessage.Body = Comment
                ' Splits the code the same way CtrlVal does: the last 32 characters are the serial
                ' and the first 12 are the machine ID.
                colonneSerial = Microsoft.VisualBasic.Right(codeVal, 32)
                colonneID = Microsoft.VisualBasic.Left(codeVal, 12)
                mymessage.Subject = "Nouvelle activation Sound Launcher"
                mymessage.Body = mymessage.Body + vbLf + "Code d'activation : " + vbLf + vbLf + colonneID + " - " + colonneSerial
                mailMessage.Send(mymessage)
                result = 1
            Else
            End If

        Catch ex As Exception
            ' Any failure returns 0 after its own message box, so the caller at the manual-mail
            ' prompt shows a second message.
            result = 0
            MsgBox("Erreur envoi Mail pour demande de validation manuelle : " & ex.ToString)
        End Try
        Return result
    End Function

    Private Sub AssignerSonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssignerSonsToolStripMenuItem.Click
        ' Shown non-modally. While it is open, FormClosing prevents this window from closing.
        Assign_Sons.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds the button grid. Vertical layouts use 5 columns and horizontal layouts use 10. The
    ''' window height grows about 57 pixels per added row horizontally and 114 per step of 10
    ''' buttons vertically. Counts other than 10 to 50 in steps of 10 leave the height unchanged.
    ''' </summary>
    Sub ReorgForm(ByVal Nb_Btn As Integer, ByVal Type As String)
        TableLayoutPanel1.Visible = False

        TableLayoutPanel1.Controls.Clear()

        Dim count As Integer, rows As Double
        Dim rownb, numberrows, btnindex, cpt, nbcol As Integer
        count = 0
        rows = 0.0
        numberrows = 0
        cpt = 0
        nbcol = 0
        If Type = "v" Then
            Me.Width = 322
            If Nb_Btn = 10 Then
                Me.Height = 194
            ElseIf Nb_Btn = 20 Then
                Me.Height = 308
            ElseIf Nb_Btn = 30 Then
                Me.Height = 422
            ElseIf Nb_Btn = 40 Then
                Me.Height = 536
            ElseIf Nb_Btn = 50 Then
                Me.Height = 650
            End If
            nbcol = 5
        ElseIf Type = "h" Then
            Me.Width = 622
            If Nb_Btn = 10 Then
                Me.Height = 137
            ElseIf Nb_Btn = 20 Then
                Me.Height = 194
            ElseIf Nb_Btn = 30 Then
                Me.Height = 251
            ElseIf Nb_Btn = 40 Then
                Me.Height = 308
            ElseIf Nb_Btn = 50 Then
                Me.Height = 366
            End If
            nbcol = 10
        End If

        If Nb_Btn > 0 Then
            ' Division gives a Double, for example 30 / 5 = 6.0 and 10 / 10 = 1.0. Ceiling only
            ' matters for counts that don't fill the last row.
            rows = Nb_Btn / nbcol
            numberrows = Math.Ceiling(rows)
        End If

        TableLayoutPanel1.ColumnCount = nbcol
        TableLayoutPanel1.RowCount = rows

        ' The inner loop creates every button on the first row pass, so cpt reaches Nb_Btn. With
        ' more than one row, the second pass finds cpt not below nbcol and leaves the Sub before
        ' the row sizing and the final Visible line, so callers set the panel visible themselves.
        For rownb = 0 To numberrows - 1
            If cpt < nbcol Then
                For btnindex = 0 To Nb_Btn - 1
                    count = btnindex + 1
                    Dim myButtonName As String = "Btn" & count

                    ' Create a new button
                    Dim myButton As New Button
                    ' The click is routed to AffectSons, which finds the button's config line
                    ' through the button's Name.
                    AddHandler myButton.Click, New EventHandler(AddressOf AffectSons)

                    myButton.Text = count
                    myButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 18, System.Drawing.FontStyle.Bold)
                    ' Recup_Color, Recup_Nom and sometimes Recup_Sons each reread the whole config
                    ' file, so 50 buttons mean up to 150 file reads.
                    myButton.ForeColor = Recup_Color(myButtonName)
                    ' The tooltip shows the custom name unless it is "NoName", in which case it
                    ' shows the file path. A button with no config line gets an empty tooltip,
                    ' because Recup_Nom then returns an empty string.
                    If Recup_Nom(myButtonName) = "NoName" Then
                        ToolTip1.SetToolTip(myButton, Recup_Sons(myButtonName))
                    Else
                        ToolTip1.SetToolTip(myButton, Recup_Nom(myButtonName))
                    End If

                    myButton.Name = myButtonName

                    myButton.Width = 50
                    myButton.Height = 50

                    myButton.Anchor = AnchorStyles.Bottom
                    myButton.Anchor = AnchorStyles.Left
                    myButton.Anchor = AnchorStyles.Right
                    myButton.Anchor = AnchorStyles.Top

                    ' Fills the grid row by row. Index 12 in a 5-column layout goes to column 2,
                    ' row 2, so button 13 appears third in the third row.
                    TableLayoutPanel1.Controls.Add(myButton, btnindex Mod nbcol, btnindex \ nbcol)
                    cpt = cpt + 1

                Next

            Else
                'réinitialisation du compteur de boutons
                cpt = 0
                Exit Sub
            End If
        Next

        ' Divides the panel height evenly among the rows with absolute sizes.
        For Each row As System.Windows.Forms.RowStyle In TableLayoutPanel1.RowStyles
            With row
                .SizeType = SizeType.Absolute
                .Height = TableLayoutPanel1.Height / TableLayoutPanel1.RowCount
            End With
        Next

        TableLayoutPanel1.Visible = True
    End Sub

    ''' <summary>
    ''' Config lines are "/"-separated. Field 0 is the button number, 2 the French colour name, 4
    ''' the file path and 6 the display name. Every line is scanned, so the last matching line wins.
    ''' An unknown colour, no match, a missing file or a short line leaves the Color at its default
    ''' value.
    ''' </summary>
    Function Recup_Color(ByVal Btn_Name As String)
        Dim Sound_Color As Color
        Dim ligne As String
        Dim Fichier As System.IO.StreamReader = Nothing
        Dim champ() As String
        Dim newBtn_Name As String
        Dim newColor As String
        Try
            Fichier = New System.IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg")
            While Fichier.Peek <> -1

                ligne = Fichier.ReadLine()
                champ = ligne.Split("/")
                newBtn_Name = "Btn" & champ(0)
                newColor = champ(2)

                If Btn_Name = newBtn_Name Then
                    If newColor = "Défaut" Then
                        Sound_Color = System.Drawing.Color.Black
                    ElseIf newColor = "Bleu" Then
                        Sound_Color = System.Drawing.Color.Blue
                    ElseIf newColor = "Jaune" Then
                        Sound_Color = System.Drawing.Color.Yellow
                    ElseIf newColor = "Orange" Then
                        Sound_Color = System.Drawing.Color.Orange
                    ElseIf newColor = "Rouge" Then
                        Sound_Color = System.Drawing.Color.Red
                    ElseIf newColor = "Rose" Then
                        Sound_Color = System.Drawing.Color.Pink
                    ElseIf newColor = "Vert" Then
                        Sound_Color = System.Drawing.Color.Green
                    End If
                End If
            End While
            Fichier.Close()
        Catch ex As Exception
            If Fichier IsNot Nothing Then Fichier.Close()
        End Try

        Return Sound_Color
    End Function

    ''' <summary>
    ''' Returns an empty string when no line matches. A line with fewer than 7 fields raises an
    ''' exception that stops reading, but matches found so far are kept.
    ''' </summary>
    Function Recup_Nom(ByVal Btn_Name As String)
        Dim Sound_Name As String = ""
        Dim ligne As String
        Dim Fichier As System.IO.StreamReader = Nothing
        Dim champ() As String
        Dim newBtn_Name As String
        Dim newName As String
        Try
            Fichier = New System.IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg")
            While Fichier.Peek <> -1

                ligne = Fichier.ReadLine()
                champ = ligne.Split("/")
                newBtn_Name = "Btn" & champ(0)
                newName = champ(6)

                If Btn_Name = newBtn_Name Then
                    Sound_Name = newName
                End If
            End While
            Fichier.Close()
        Catch ex As Exception
            If Fichier IsNot Nothing Then Fichier.Close()
        End Try
        Return Sound_Name
    End Function

    ''' <summary>
    ''' Returns "Aucun" when no line matches or the file can't be read.
    ''' </summary>
    Function Recup_Sons(ByVal Btn_Name As String)
        Dim Sound_Sons As String = "Aucun"
        Dim ligne As String
        Dim Fichier As System.IO.StreamReader = Nothing
        Dim champ() As String
        Dim newBtn_Name As String
        Dim newSons As String
        Try
            Fichier = New System.IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg")
            While Fichier.Peek <> -1

                ligne = Fichier.ReadLine()
                champ = ligne.Split("/")
                newBtn_Name = "Btn" & champ(0)
                newSons = champ(4)

                If Btn_Name = newBtn_Name Then
                    Sound_Sons = newSons
                End If
            End While
            Fichier.Close()
        Catch ex As Exception
            If Fichier IsNot Nothing Then Fichier.Close()
        End Try
        Return Sound_Sons
    End Function


    ''' <summary>
    ''' Launches the file of every config line whose number matches the clicked button, so a
    ''' duplicated line launches the file twice. Every error is swallowed without a message, except
    ''' the media player messages below.
    ''' </summary>
    Private Sub AffectSons(ByVal pButton As Button, ByVal e As EventArgs)
        Dim button_Name As String = pButton.Name
        Dim ligne As String
        Dim Fichier As System.IO.StreamReader
        Dim newBtn_Name, newSons As String
        Dim champ() As String

        Try
            Fichier = New System.IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg")
            While Fichier.Peek <> -1

                ligne = Fichier.ReadLine()
                champ = ligne.Split("/")
                newBtn_Name = "Btn" & champ(0)
                newSons = ""
                Try
                    ' Tolerates lines with fewer than five fields by leaving the path empty.
                    newSons = champ(4)
                Catch ex As Exception
                End Try
                If button_Name = newBtn_Name Then
                    Try
                        ' Mode "0" opens the file with its associated program. Mode "1" sends the
                        ' listed media extensions to the media player at fixed install paths and
                        ' opens everything else the same way as mode "0".
                        If My.Settings.Mode = "0" Then
                            Dim proc As New System.Diagnostics.Process()
                            proc.StartInfo.FileName = newSons
                            proc.Start()
                        ElseIf My.Settings.Mode = "1" Then
                            Dim ext As String
                            ext = System.IO.Path.GetExtension(newSons)


                            ' The extension comparison is case-sensitive, so ".MP3" skips the
                            ' player and goes to the associated-program branch.
                            If ext = ".mp3" Or ext = ".wav" Or ext = ".wma" Or ext = ".wmv" Or ext = ".vlc" Or ext = ".mov" Or ext = ".ogg" Or ext = ".mp4" Or ext = ".avi" Or ext = ".divx" Or ext = ".flv" Or ext = ".mpeg" Or ext = ".mpeg4" Then
                                Try
                                    If File.Exists("C:\Program Files (x86)\VideoLAN\VLC\vlc.exe") Then
                                        ' The path is wrapped in quotes so a file name with spaces
                                        ' reaches the player as one argument.
                                        Process.Start("C:\Program Files (x86)\VideoLAN\VLC\vlc.exe", """" & newSons & """")
                                    ElseIf File.Exists("C:\Program Files\VideoLAN\VLC\vlc.exe") Then
                                        Process.Start("C:\Program Files\VideoLAN\VLC\vlc.exe", """" & newSons & """")
                                    ElseIf File.Exists("C:\Program Files (x86)\adslTV\VLC\vlc.exe") Then
                                        Process.Start("C:\Program Files (x86)\adslTV\VLC\vlc.exe", """" & newSons & """")
                                    Else
                                        MsgBox("Le lecteur VLC ne semble pas être installé sur cet ordinateur." & vbNewLine & "Vous pouvez le télécharger à cette adresse : http://www.videolan.org/vlc/download-windows.html")
                                    End If
                                Catch ex As Exception
                                    MsgBox("Le lecteur VLC ne semble pas être installé sur cet ordinateur ou une erreure est survenue lors de l'ouverture du fichier." & vbNewLine &
                                           "Vérfiez qu'il soit bien installé dans le dossier 'C:\Program Files (x86)\VideoLAN\VLC' pour que Sound Launcher fonctionne." & vbNewLine &
                                           "Vous pouvez le télécharger à cette adresse : http://www.videolan.org/vlc/download-windows.html" & vbNewLine &
                                           "Message d'erreur : " & ex.Message)
                                End Try
                            Else
                                Dim proc As New System.Diagnostics.Process()
                                proc.StartInfo.FileName = newSons
                                proc.Start()
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End While
            Fichier.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the layout in the same "count.orientation" format parsed at startup. The size set here
    ''' is set again by ReorgForm.
    ''' </summary>
    Private Sub ToolStripMenuItem_Hor_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Hor_10.Click
        TableLayoutPanel1.Visible = False
        Me.Height = 137
        Me.Width = 622
        My.Settings.Nb_Btn = "10.h"
        ReorgForm(10, "h")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Hor_20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Hor_20.Click
        TableLayoutPanel1.Visible = False
        Me.Height = 194
        Me.Width = 622
        My.Settings.Nb_Btn = "20.h"
        ReorgForm(20, "h")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Hor_30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Hor_30.Click
        TableLayoutPanel1.Visible = False
        Me.Height = 251
        Me.Width = 622
        My.Settings.Nb_Btn = "30.h"
        ReorgForm(30, "h")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Hor_40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Hor_40.Click
        TableLayoutPanel1.Visible = False
        Me.Height = 308
        Me.Width = 622
        My.Settings.Nb_Btn = "40.h"
        ReorgForm(40, "h")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Hor_50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Hor_50.Click
        TableLayoutPanel1.Visible = False
        Me.Height = 366
        Me.Width = 622
        My.Settings.Nb_Btn = "50.h"
        ReorgForm(50, "h")
        TableLayoutPanel1.Visible = True
    End Sub


    Private Sub ToolStripMenuItem_Ver_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Ver_10.Click
        TableLayoutPanel1.Visible = False
        Me.Width = 322
        Me.Height = 194
        My.Settings.Nb_Btn = "10.v"
        ReorgForm(10, "v")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Ver_20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Ver_20.Click
        TableLayoutPanel1.Visible = False
        Me.Width = 322
        Me.Height = 308
        My.Settings.Nb_Btn = "20.v"
        ReorgForm(20, "v")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Ver_30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Ver_30.Click
        TableLayoutPanel1.Visible = False
        Me.Width = 322
        Me.Height = 422
        My.Settings.Nb_Btn = "30.v"
        ReorgForm(30, "v")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Ver_40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Ver_40.Click
        TableLayoutPanel1.Visible = False
        Me.Width = 322
        Me.Height = 536
        My.Settings.Nb_Btn = "40.v"
        ReorgForm(40, "v")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem_Ver_50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Ver_50.Click
        TableLayoutPanel1.Visible = False
        Me.Width = 322
        ' ReorgForm then sets the height to 650, so that value is the one that stays.
        Me.Height = 655
        My.Settings.Nb_Btn = "50.v"
        ReorgForm(50, "v")
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub InfosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfosToolStripMenuItem.Click
        Infos.Show()
    End Sub

    Private Sub FullVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullVersionToolStripMenuItem.Click
        ' Shown non-modally, and unlike the failed-validation path in Load, the grid stays
        ' enabled.
        ValidProg.Show()
    End Sub

End Class
