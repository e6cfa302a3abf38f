''' <summary>
''' Checks comma insertion end to end in one shared running program. Each test either passes Slovak
''' text to program.Check or drives Form1's buttons inside program.Run, then reads RichTextBox2's
''' text and colours. Text lacks three commas, and Checked is the same text with them added, so
''' Checked also works as input that must come back unchanged.
''' </summary>
<Collection("program")>
Public Class CheckTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
        ' xUnit builds a new instance for every test, so each test starts from the rule switches
        ' SetRules gives, whatever an earlier test in the collection changed.
        program.SetRules()
    End Sub

    Private Const Text As String = "Povedal som mu že príde. Neviem prečo to urobil keď to nechcel. Myslím že je to pravda."
    Private Const Checked As String = "Povedal som mu, že príde. Neviem prečo to urobil, keď to nechcel. Myslím, že je to pravda."

    <Fact>
    Public Sub WholeTextGetsItsCommasInRedAndTheirCount()
        Assert.Equal(Checked, program.Check(Text))
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        ' Label3 puts the count after the words pridaných and čiarok, and here
                        ' three commas were added.
                        Assert.Contains(pridaných & čiarok & "3", f.Label3.Text)
                        ' These are the indices of the commas in Checked: "Povedal som mu," ends
                        ' at 14, the comma after "urobil" lands at 48 and the one after "Myslím"
                        ' at 72.
                        For Each position In {14, 48, 72}
                            f.RichTextBox2.Select(position, 1)
                            Assert.Equal(",", f.RichTextBox2.SelectedText)
                            Assert.Equal(Drawing.Color.Red.ToArgb, f.RichTextBox2.SelectionColor.ToArgb)
                        Next
                    End Sub)
    End Sub

    ''' <summary>
    ''' The second case feeds corrected text back, so a comma already present must not be doubled.
    ''' The third, with no final full stop, expects an empty result.
    ''' </summary>
    <Theory>
    <InlineData("Čítali knihu keď zazvonil telefón.", "Čítali knihu, keď zazvonil telefón.")>
    <InlineData(Checked, Checked)>
    <InlineData("Povedal som mu že príde", "")>
    Public Sub CheckFindsVerbFormsByAffixRulesAndAddsNoCommaTwice(ByVal input As String, ByVal expected As String)
        ' "Čítali" and "zazvonil" are not in verb.txt: the .aff rules that M1.initload sorts derive them.
        Assert.Equal(expected, program.Check(input))
    End Sub

    <Fact>
    Public Sub AQuoteOnALineOfItsOwnLeavesTheNextSentenceWhole()
        ' The quote alone on its line must not be joined to the sentence after it, so "Myslím"
        ' still gets its comma.
        Assert.Equal("Prišiel." & vbLf & """" & vbLf & "Myslím, že príde.", program.Check("Prišiel." & vbLf & """" & vbLf & "Myslím že príde."))
    End Sub

    <Fact>
    Public Sub NextSentenceButtonChecksOneSentenceAClickAndThenStartsOver()
        Dim clicks = program.Get(Function()
                                     Dim f = App.Forms.Form1
                                     f.NewToolStripButton.PerformClick()
                                     f.RichTextBox1.Text = "Viem že to spravili. Myslím že je to pravda."
                                     Dim seen As New List(Of String)
                                     For i = 1 To 3
                                         f.ToolStripButton1.PerformClick()
                                         seen.Add(f.RichTextBox2.Text)
                                     Next
                                     Return seen
                                 End Function)
        ' Each click adds one more checked sentence. The third click, past the last sentence,
        ' starts again from the first and appends it, which is why the last entry ends with "Viem,
        ' že to spravili." again.
        Assert.Equal({"Viem, že to spravili.", "Viem, že to spravili. Myslím, že je to pravda.", "Viem, že to spravili. Myslím, že je to pravda. Viem, že to spravili."}, clicks)
    End Sub

    <Fact>
    Public Sub RecolourButtonTurnsTheAddedCommasBlackOnce()
        program.Check(Text)
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        Assert.True(f.ToolStripButton7.Enabled)
                        ' ToolStripButton7 is enabled while red commas exist, and one click both
                        ' recolours the comma at 14 and disables the button.
                        f.ToolStripButton7.PerformClick()
                        f.RichTextBox2.Select(14, 1)
                        Assert.Equal(Drawing.Color.Black.ToArgb, f.RichTextBox2.SelectionColor.ToArgb)
                        Assert.False(f.ToolStripButton7.Enabled)
                    End Sub)
    End Sub

    <Fact>
    Public Sub RemoveCommasKeepsEachCharactersFont()
        program.Run(Sub()
                        Dim f = App.Forms.Form1
                        f.NewToolStripButton.PerformClick()
                        f.RichTextBox1.Text = "Áno, povedal, že príde."
                        f.RichTextBox1.Select(5, 7)
                        f.RichTextBox1.SelectionFont = New Drawing.Font(f.RichTextBox1.Font, Drawing.FontStyle.Bold)
                        f.OdstrániťČiarkyToolStripMenuItem.PerformClick()
                        Assert.Equal("Áno povedal že príde.", f.RichTextBox1.Text)
                        For position = 0 To f.RichTextBox1.TextLength - 1
                            f.RichTextBox1.Select(position, 1)
                            Assert.Equal(position >= 4 And position <= 10, f.RichTextBox1.SelectionFont.Bold)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub MissingLeadingSpaceIsAddedWithoutAskingOnceAlwaysIsKept()
        program.Run(Sub()
                        App.Settings.always = True
                        ' ghj copies the always setting into always_add_space_boo, so the missing
                        ' space after "veta." is added with no question asked.
                        M1.ghj()
                    End Sub)
        Assert.Equal("Prvá veta. Druhá veta.", program.Check("Prvá veta.Druhá veta."))
    End Sub
End Class
