''' <summary>
''' Drives the word-class settings dialog and the show-classes toggle, then reads the table Form3
''' builds from a checked text. For each answer, the dialog's choices are read back from the setting
''' and from two shared values. The toggle first turns showing on. After a check, a second click
''' opens Form3 with a row per word and turns the setting off again.
''' </summary>
<Collection("program")>
Public Class WordClassTableTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(ByVal program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub SettingsDialogLayoutAndTheToggleFillForm3()
        ' Dialog2 is modal: a timer of the program's thread answers it, first Cancel, then OK.
        For Each answer In {"cancel", "ok"}
            program.Run(Sub()
                            ' The timer is created and started before
                            ' NadstaveniaToolStripMenuItem1 is clicked, because the click blocks
                            ' this same thread until the dialog closes, and only the dialog's own
                            ' message loop can then fire the Tick.
                            Dim timer As New Windows.Forms.Timer With {.Interval = 300}
                            AddHandler timer.Tick, Sub()
                                                       ' Stopping the timer first means only one answer is
                                                       ' given for each opening of the dialog.
                                                       timer.Stop()
                                                       App.Forms.Dialog2.ComboBox1.SelectedIndex = 1
                                                       App.Forms.Dialog2.ComboBox2.SelectedIndex = 1
                                                       If answer = "ok" Then App.Forms.Dialog2.OK_Button.PerformClick() Else App.Forms.Dialog2.Cancel_Button.PerformClick()
                                                   End Sub
                            timer.Start()
                            ' Both settings start at 0. After Cancel all three values read 0, and
                            ' after OK they read 1, the index chosen in both combo boxes.
                            App.Settings.classshowas = 0
                            App.Settings.classforeach = 0
                            App.Forms.Form1.NadstaveniaToolStripMenuItem1.PerformClick()
                        End Sub)
            Dim expected = If(answer = "ok", 1, 0)
            Assert.Equal(expected, program.Get(Function() App.Settings.classshowas))
            Assert.Equal(expected, program.Get(Function() classshow))
            Assert.Equal(expected, program.Get(Function() classshowforeach))
        Next
        program.Run(Sub()
                        App.Settings.show = False
                        App.Forms.Form1.ZobraziťSlovnéDruhyToolStripMenuItem.PerformClick()
                        Assert.True(App.Settings.show)
                        Assert.True(App.Forms.Form1.ZobraziťSlovnéDruhyToolStripMenuItem.Checked)
                    End Sub)
        program.Check("Viem že to spravili.")
        program.Run(Sub()
                        App.Forms.Form1.ZobraziťSlovnéDruhyToolStripMenuItem.PerformClick()
                        Dim table = App.Forms.Form3.FlowLayoutPanel1.Controls.OfType(Of ListView).Single
                        ' A row per word ("Viem", "že", "to", "spravili") and three rows of counts.
                        Assert.Equal(4 + 3, table.Items.Count)
                        ' The second word's row shows the comma that the check put before "že".
                        Assert.Equal(", že", table.Items(1).Text)
                        Assert.True(App.Forms.Form3.Visible)
                        Assert.False(App.Settings.show)
                        ' A word that only begins nouns of the dictionary is classed as a noun.
                        App.Forms.Form1.ZobraziťSlovnéDruhyToolStripMenuItem.PerformClick()
                    End Sub)
        program.Check("Videl abdóm.")
        program.Run(Sub()
                        App.Forms.Form1.ZobraziťSlovnéDruhyToolStripMenuItem.PerformClick()
                        Dim row = App.Forms.Form3.FlowLayoutPanel1.Controls.OfType(Of ListView).Last.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "abdóm")
                        ' Both sides are trimmed, so only the class name is compared and
                        ' surrounding spaces are ignored.
                        Assert.Equal(podstmenadruh.Trim, row.SubItems(1).Text.Trim)
                    End Sub)
    End Sub
End Class
