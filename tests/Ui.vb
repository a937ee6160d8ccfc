Imports System.IO
Imports System.Deployment.Application

''' <summary>
''' Runs a test as the program runs: on one thread of its own, since the default instances of the
''' forms (Sound_Launcher, Assign_Sons...) belong to the thread that made them. The settings start
''' at their defaults and the config file in My Documents holds the test's lines. Message boxes are
''' closed as they open and their texts kept in Messages. Every form is closed at the end.
''' </summary>
Friend Module Ui
    Friend ReadOnly ConfigFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Config_Sound_Launcher_Lite.cfg"
    Friend ReadOnly ActivationFile As String = ApplicationDeployment.CurrentDeployment.DataDirectory & "\valappSL.cfg"
    Friend Messages As New List(Of String)

    Sub Run(ByVal lines As String(), ByVal test As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                Dim closer As New Timer With {.Interval = 50}
                AddHandler closer.Tick, AddressOf CloseMessageBoxes
                Try
                    My.Settings.Nb_Btn = "10.v"
                    My.Settings.Mode = "1"
                    My.Settings.Full = 0
                    My.Settings.CodePC = ""
                    Messages.Clear()
                    File.Delete(ActivationFile)
                    File.Delete(ConfigFile)
                    If lines IsNot Nothing Then File.WriteAllLines(ConfigFile, lines)
                    closer.Start()
                    test()
                Catch ex As Exception
                    failure = ex
                Finally
                    closer.Stop()
                    For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                        form.Dispose()
                    Next
                End Try
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If form.GetType().Name = "MessageBoxForm" Then
                Messages.Add(form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
                form.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The main window as the program starts it: shown, so that its Load runs.
    ''' </summary>
    Function Start() As Sound_Launcher
        Sound_Launcher.Show()
        Return Sound_Launcher
    End Function

    Function GridButton(ByVal main As Sound_Launcher, ByVal number As Integer) As Button
        Return main.TableLayoutPanel1.Controls("Btn" & number)
    End Function

    ''' <summary>
    ''' An executable script that creates a marker file when it runs. The path comes back with \,
    ''' since the config file splits its lines on /.
    ''' </summary>
    Function Script(ByVal marker As String) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".sh")
        File.WriteAllText(path, "#!/bin/sh" & vbLf & "touch '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x " & path).WaitForExit()
        Return path.Replace("/", "\")
    End Function

    Function Appears(ByVal path As String) As Boolean
        Dim waited As Integer = 0
        While Not File.Exists(path) And waited < 10000
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            waited += 50
        End While
        Return File.Exists(path)
    End Function
End Module

''' <summary>
''' All tests share My Documents and the settings, so they run one at a time, and the user's own
''' config file is put back after them.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of UserConfigKept)
End Class

Public Class UserConfigKept
    Implements IDisposable
    Private ReadOnly kept As Byte() = If(File.Exists(ConfigFile), File.ReadAllBytes(ConfigFile), Nothing)

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(ConfigFile)
        If kept IsNot Nothing Then File.WriteAllBytes(ConfigFile, kept)
    End Sub
End Class
