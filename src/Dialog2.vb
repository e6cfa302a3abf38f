''' <summary>
''' Sets how the word-class table is laid out (classshowas) and when Form3 opens (classforeach).
''' </summary>
Public Class Dialog2

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each setting holds a combo box index, so it must be within that box's item range. An
        ' out-of-range value makes this assignment throw.
        ComboBox1.SelectedIndex = My.Settings.classshowas
        ComboBox2.SelectedIndex = My.Settings.classforeach
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.classshowas = ComboBox1.SelectedIndex
        My.Settings.classforeach = ComboBox2.SelectedIndex
        ' The saved choices are copied into the shared fields classshow and classshowforeach.
        ' Cancel leaves both the fields and the settings unchanged.
        classshow = My.Settings.classshowas
        classshowforeach = My.Settings.classforeach
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
