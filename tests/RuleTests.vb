Imports System.IO

''' <summary>
''' The rules that the features rest on: reading the config file, launching, and the activation
''' check.
''' </summary>
<Collection("Program")>
Public Class RuleTests

    <Fact>
    Public Sub ColourNames_EachNameGivesItsColourAndAnUnknownOneNone()
        Dim names = {"Défaut", "Bleu", "Jaune", "Orange", "Rouge", "Rose", "Vert", "Violet"}
        ' Violet is expected to give Color.Empty, the same result as a name with no colour.
        Dim colours = {Color.Black, Color.Blue, Color.Yellow, Color.Orange, Color.Red, Color.Pink, Color.Green, Color.Empty}
        ' The lines run from 1//Défaut//Aucun//NoName to 8//Violet//Aucun//NoName. Recup_Color is
        ' asked by button name, Btn1 to Btn8.
        Run(Enumerable.Range(0, 8).Select(Function(i) (i + 1) & "//" & names(i) & "//Aucun//NoName").ToArray(),
            Sub()
                Dim main = Start()
                For i = 0 To 7
                    Assert.Equal(colours(i), main.Recup_Color("Btn" & (i + 1)))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ConfigLines_TheLastMatchingLineWins()
        ' Button 1 has two lines, and the later one (Rouge, Second, b.mp3) sets its colour,
        ' tooltip and path. The line for button 10 between them still counts for its own button.
        Run({"1//Bleu//C:\Sons\a.mp3//Premier", "10//Vert//C:\Sons\c.mp3//Dix", "1//Rouge//C:\Sons\b.mp3//Second"},
            Sub()
                Dim main = Start()
                Assert.Equal(Color.Red, GridButton(main, 1).ForeColor)
                Assert.Equal("Second", main.ToolTip1.GetToolTip(GridButton(main, 1)))
                Assert.Equal("C:\Sons\b.mp3", main.Recup_Sons("Btn1"))
                Assert.Equal("Dix", main.ToolTip1.GetToolTip(GridButton(main, 10)))
            End Sub)
    End Sub

    <Fact>
    Public Sub Launch_EveryMatchingLineStartsItsFileAndSoundsGoToVlc()
        Dim first = Path.Combine(Path.GetTempPath(), "first-" & Guid.NewGuid().ToString())
        Dim second = Path.Combine(Path.GetTempPath(), "second-" & Guid.NewGuid().ToString())
        ' Button 1 has two lines, and unlike colour and tooltip, a click launches the file of
        ' every matching line, so both markers must appear. Button 2 holds an mp3, which goes to
        ' VLC.
        Run({"1//Défaut//" & Script(first) & "//NoName", "1//Défaut//" & Script(second) & "//NoName", "2//Défaut//C:\Sons\intro.mp3//NoName"},
            Sub()
                Dim main = Start()
                GridButton(main, 1).PerformClick()
                Assert.True(Appears(first))
                Assert.True(Appears(second))

                ' VLC is looked for at its Windows paths only, so here its absence is reported.
                GridButton(main, 2).PerformClick()
                ' Only one message is expected, so button 1's launches showed none.
                Assert.StartsWith("Le lecteur VLC ne semble pas être installé", Assert.Single(Messages))
            End Sub)
    End Sub

    <Fact>
    Public Sub ComputerCode_ItsDashesAreDroppedBeforeTheComparison()
        Dim serial = New String("X"c, 32)
        ' CodePC AB-CD-EF-12-34-56 becomes ABCDEF123456 without its dashes. The first code starts
        ' with that and is judged wrong as a code, while ABCDEF654321 differs and is reported as
        ' not made for this computer.
        Assert.StartsWith("Le code d'activation saisi pour cet ordinateur ne semble ne pas être correct.", ActivationMessage("ABCDEF123456" & serial))
        Assert.StartsWith("L'activation du programme ne semble pas avoir été faite pour cet ordinateur.", ActivationMessage("ABCDEF654321" & serial))
    End Sub

    ''' <summary>
    ''' The message shown at the start when CodePC is AB-CD-EF-12-34-56 and valappSL.cfg holds the
    ''' given code.
    ''' </summary>
    Private Function ActivationMessage(ByVal activation As String) As String
        Dim shown As String = Nothing
        ' Run works on its own thread and joins it, so the message caught in shown is ready to
        ' return once Run ends.
        Run(Nothing,
            Sub()
                File.WriteAllText(ActivationFile, activation)
                My.Settings.CodePC = "AB-CD-EF-12-34-56"
                Start()
                shown = Assert.Single(Messages)
            End Sub)
        Return shown
    End Function
End Class
