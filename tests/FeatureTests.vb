Imports System.IO

''' <summary>
''' One test for each feature of the program, through its own forms.
''' </summary>
<Collection("Program")>
Public Class FeatureTests

    <Fact>
    Public Sub Start_BuildsTheGridFromTheSettingAndTheConfigFile()
        ' Each line reads number//colour//path//name, and only buttons 1 and 2 get one. Ten
        ' buttons still appear because Run sets Nb_Btn to 10.v.
        Run({"1//Rouge//C:\Sons\intro.mp3//Intro", "2//Bleu//C:\Sons\fin.wav//NoName"},
            Sub()
                Dim main = Start()
                Assert.Equal(10, main.TableLayoutPanel1.Controls.Count)
                For number = 1 To 10
                    Assert.Equal(number.ToString(), GridButton(main, number).Text)
                Next
                Assert.Equal(Color.Red, GridButton(main, 1).ForeColor)
                Assert.Equal("Intro", main.ToolTip1.GetToolTip(GridButton(main, 1)))
                Assert.Equal(Color.Blue, GridButton(main, 2).ForeColor)
                ' Button 2's name is NoName, so its tooltip falls back to the path.
                Assert.Equal("C:\Sons\fin.wav", main.ToolTip1.GetToolTip(GridButton(main, 2)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Layout_MenuChoicesStoreTheLayoutAndRebuildTheGrid()
        Run(Nothing,
            Sub()
                Dim main = Start()
                main.ToolStripMenuItem_Hor_10.PerformClick()
                Assert.Equal("10.h", My.Settings.Nb_Btn)
                ' 10.h lays all ten buttons in one row of ten columns, at a width of 622.
                Assert.Equal(10, main.TableLayoutPanel1.ColumnCount)
                Assert.Equal(622, main.Width)
                Assert.Equal(10, main.TableLayoutPanel1.Controls.Count)
                Assert.Equal(New TableLayoutPanelCellPosition(9, 0), main.TableLayoutPanel1.GetPositionFromControl(GridButton(main, 10)))

                main.ToolStripMenuItem_Ver_10.PerformClick()
                Assert.Equal("10.v", My.Settings.Nb_Btn)
                ' 10.v spreads the same ten buttons over five columns, which makes two rows at
                ' width 322: button 5 ends row 0 and button 6 starts row 1.
                Assert.Equal(5, main.TableLayoutPanel1.ColumnCount)
                Assert.Equal(322, main.Width)
                Assert.Equal(10, main.TableLayoutPanel1.Controls.Count)
                Assert.Equal(New TableLayoutPanelCellPosition(4, 0), main.TableLayoutPanel1.GetPositionFromControl(GridButton(main, 5)))
                Assert.Equal(New TableLayoutPanelCellPosition(0, 1), main.TableLayoutPanel1.GetPositionFromControl(GridButton(main, 6)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Assign_WritesTheDefaultListThenSavesWhatIsAssigned()
        Run(Nothing,
            Sub()
                Dim main = Start()
                main.AssignerSonsToolStripMenuItem.PerformClick()
                ' With no config file, the assign menu first writes 50 default lines of the form
                ' n//Défaut//Aucun//NoName. The grid shows only the ten rows that Nb_Btn gives.
                Dim written = File.ReadAllLines(ConfigFile)
                Assert.Equal(50, written.Length)
                Assert.Equal("50//Défaut//Aucun//NoName", written(49))
                Dim grid = Assign_Sons.DataGridView1
                Assert.Equal(10, grid.Rows.Count)

                grid.Rows(0).Cells(1).Value = "Intro"
                grid.Rows(0).Cells(2).Value = "Vert"
                grid.Rows(0).Cells(3).Value = "C:\Sons\intro.mp3"
                grid.Rows(1).Cells(1).Value = ""
                grid.Rows(1).Cells(3).Value = "C:\Sons\fin.wav"
                grid.Rows(2).Cells(1).Value = "{Fin}"
                Assign_Sons.Btn_Save.PerformClick()

                written = File.ReadAllLines(ConfigFile)
                ' The save keeps only the ten grid rows. It fills a blank name with NoName, a
                ' missing colour with Défaut and a missing path with Aucun, keeps {Fin} as typed,
                ' and rebuilds the main grid.
                Assert.Equal(10, written.Length)
                Assert.Equal("1//Vert//C:\Sons\intro.mp3//Intro", written(0))
                Assert.Equal("2//Défaut//C:\Sons\fin.wav//NoName", written(1))
                Assert.Equal("3//Défaut//Aucun//{Fin}", written(2))
                Assert.Equal(Color.Green, GridButton(main, 1).ForeColor)
                Assert.Equal("Intro", main.ToolTip1.GetToolTip(GridButton(main, 1)))
                Assert.Equal("C:\Sons\fin.wav", main.ToolTip1.GetToolTip(GridButton(main, 2)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Launch_AClickStartsTheFileOfItsButton()
        ' A fresh marker name means a file left by another run can't make this test pass.
        Dim marker = Path.Combine(Path.GetTempPath(), "launched-" & Guid.NewGuid().ToString())
        Run({"3//Défaut//" & Script(marker) & "//Script"},
            Sub()
                GridButton(Start(), 3).PerformClick()
                ' Appears pumps messages and polls every 50 ms for up to ten seconds.
                Assert.True(Appears(marker))
            End Sub)
    End Sub

    <Fact>
    Public Sub Infos_ShowsTheLiteVersion()
        Run(Nothing,
            Sub()
                Start().InfosToolStripMenuItem.PerformClick()
                Assert.Equal("Version Lite " & My.Application.Info.Version.ToString, Infos.Lbl_version.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Closing_IsRefusedWhileAnotherFormIsOpen()
        Run(Nothing,
            Sub()
                Dim main = Start()
                ' Close is refused while Infos is open, so the main window stays visible. Once
                ' Infos closes, the same call disposes it.
                Infos.Show()
                main.Close()
                Assert.False(main.IsDisposed)
                Assert.True(main.Visible)

                Infos.Close()
                main.Close()
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub Activation_AWrongCodeDropsToLiteAndValidProgSavesANewOne()
        Run(Nothing,
            Sub()
                ' The first twelve characters of this file differ from CodePC without its dashes.
                ' The start shows one message, keeps Full at 0, hides the larger layouts, offers
                ' the full version and disables the main window behind ValidProg.
                File.WriteAllText(ActivationFile, "000000000000" & New String("X"c, 32))
                My.Settings.CodePC = "00-00-00-00-00-00"
                Dim main = Start()
                Assert.Single(Messages)
                Assert.Equal(0, My.Settings.Full)
                Assert.False(main.ToolStripMenuItem_Hor_20.Available)
                Assert.False(main.ToolStripMenuItem_Ver_50.Available)
                Assert.True(main.FullVersionToolStripMenuItem.Available)
                Assert.False(main.Enabled)
                Assert.Contains(ValidProg, Application.OpenForms.Cast(Of Form))

                ValidProg.Txt_Code.Text = "123456789012ABCDEFGHIJKLMNOPQRSTUVWXYZ123456"
                ' ValidProg saves the code as typed, and its confirmation is the second message.
                ' Closing it re-enables the main window, which is then the only form left open.
                ValidProg.Btn_Valider.PerformClick()
                Assert.Equal("123456789012ABCDEFGHIJKLMNOPQRSTUVWXYZ123456", File.ReadAllText(ActivationFile))
                Assert.Equal(2, Messages.Count)
                Assert.True(main.Enabled)
                Assert.Equal(1, Application.OpenForms.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub Settings_AreSavedForTheNextStart()
        ' The next start has only what this test saves.
        Dim local = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        ' Saved user settings sit under LocalApplicationData, in a folder named after this
        ' assembly plus an underscore inside a company folder, so every company folder is
        ' searched.
        For Each saved In Directory.GetDirectories(local).SelectMany(Function(company) Directory.GetDirectories(company, GetType(FeatureTests).Assembly.GetName().Name & "_*"))
            Directory.Delete(saved, True)
        Next
        Dim first As New My.MySettings()
        ' Reading every setting loads the values that Save writes, and the SettingsSaving handler
        ' makes even default values be written rather than left empty.
        Dim read = first.Nb_Btn & first.Mode & first.Full & first.CodePC
        first.Save()
        Dim nextStart As New My.MySettings()
        Assert.Equal("10.v", nextStart.Nb_Btn)
        Assert.Equal("1", nextStart.Mode)
        Assert.Equal(0, nextStart.Full)

        Run(Nothing,
            Sub()
                ' Run resets the settings to their defaults first, so the 10.h seen by the fresh
                ' instance below can only come from this click and save.
                Start().ToolStripMenuItem_Hor_10.PerformClick()
                My.Settings.Save()
            End Sub)
        Assert.Equal("10.h", New My.MySettings().Nb_Btn)
    End Sub
End Class
