<Collection("program")>
Public Class RuleTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
    End Sub

    ''' <summary>
    ''' Each rule changes its text while it is on and leaves it while it is off. Rules 1, 6 and 9
    ''' show only with the rule off that handles the same space first.
    ''' </summary>
    <Theory>
    <InlineData(1, "8", "slovo , slovo.", "slovo, slovo.")>
    <InlineData(2, "", "Povedal : „Ahoj} a odišiel.", "Povedal: „Ahoj} a odišiel.")>
    <InlineData(3, "", "Povedal „ ahoj} a odišiel.", "Povedal „ahoj} a odišiel.")>
    <InlineData(4, "", "Povedal:„Ahoj} a odišiel.", "Povedal: „Ahoj} a odišiel.")>
    <InlineData(5, "", "Povedal„: ahoj} a odišiel.", "Povedal: „ahoj} a odišiel.")>
    <InlineData(6, "8", "Povedal,„Ahoj} a odišiel.", "Povedal, „Ahoj} a odišiel.")>
    <InlineData(7, "", "Povedal„, ahoj} a odišiel.", "Povedal, „ahoj} a odišiel.")>
    <InlineData(8, "", "slovo,slovo.", "slovo, slovo.")>
    <InlineData(9, "1", "slovo ,slovo.", "slovo, slovo.")>
    <InlineData(10, "", "Povedal „ahoj, a odišiel.", "Povedal „ahoj,"" a odišiel.")>
    <InlineData(11, "", "Potom povedal ""ahoj"" kamarátovi.", "Potom povedal, ""ahoj"" kamarátovi.")>
    Public Sub EachRuleChangesItsTextOnlyWhileOn(ByVal rule As Integer, ByVal alsoOff As String, ByVal text As String, ByVal corrected As String)
        ' "}" stands for the closing quote U+201C, which a VB literal cannot hold.
        text = text.Replace("}", ChrW(&H201C))
        corrected = corrected.Replace("}", ChrW(&H201C))
        Dim others = alsoOff.Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Integer.Parse).ToArray
        program.SetRules(others)
        Assert.Equal(corrected, program.Check(text))
        program.SetRules(others.Concat({rule}).ToArray)
        Assert.Equal(text, program.Check(text))
        program.SetRules()
    End Sub

    <Fact>
    Public Sub Rule11CountsOnlyTheCommaItAdds()
        ' No verb stands before the quote, so no comma goes in, and none is counted.
        program.SetRules()
        Assert.Equal("Potom kamarátovi ""ahoj"" povedal.", program.Check("Potom kamarátovi ""ahoj"" povedal."))
        program.Run(Sub() Assert.Contains(pridaných & čiarok & "0", App.Forms.Form1.Label3.Text))
    End Sub

    <Fact>
    Public Sub Rule10AddsNoQuoteAfterACommaThatHasOne()
        Dim text = "Povedal „ahoj,} a potom „odišiel.".Replace("}", ChrW(&H201C))
        program.SetRules(10)
        Dim without = program.Check(text)
        program.SetRules()
        Assert.Equal(without, program.Check(text))
    End Sub

    <Fact>
    Public Sub RuleToggleChangesSettingCheckMarkAndFlagTogether()
        program.Run(Sub()
                        Dim item = App.Forms.Form1.WordWordToolStripMenuItem9
                        Dim before = App.Settings.opravamedzierza
                        item.PerformClick()
                        Assert.Equal(Not before, App.Settings.opravamedzierza)
                        Assert.Equal(Not before, item.Checked)
                        Assert.Equal(Not before, M1.opravamedzierza_boo)
                        item.PerformClick()
                    End Sub)
    End Sub
End Class
