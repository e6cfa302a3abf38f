<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Slovesátab = New System.Windows.Forms.TabPage()
        Me.cirtoslovcia = New System.Windows.Forms.TabPage()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.podstmená = New System.Windows.Forms.TabPage()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.prídmená = New System.Windows.Forms.TabPage()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.č = New System.Windows.Forms.TabPage()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ListView6 = New System.Windows.Forms.ListView()
        Me.names = New System.Windows.Forms.TabPage()
        Me.ListView7 = New System.Windows.Forms.ListView()
        Me.names1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ListView8 = New System.Windows.Forms.ListView()
        Me.Numerals = New System.Windows.Forms.TabPage()
        Me.ListView9 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.príslovky = New System.Windows.Forms.TabPage()
        Me.ListView10 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabControl1.SuspendLayout()
        Me.Slovesátab.SuspendLayout()
        Me.cirtoslovcia.SuspendLayout()
        Me.podstmená.SuspendLayout()
        Me.prídmená.SuspendLayout()
        Me.č.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.names.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Numerals.SuspendLayout()
        Me.príslovky.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(811, 541)
        Me.ListView1.TabIndex = 6
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Slovesátab)
        Me.TabControl1.Controls.Add(Me.cirtoslovcia)
        Me.TabControl1.Controls.Add(Me.podstmená)
        Me.TabControl1.Controls.Add(Me.prídmená)
        Me.TabControl1.Controls.Add(Me.č)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.names)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.Numerals)
        Me.TabControl1.Controls.Add(Me.príslovky)
        Me.TabControl1.Location = New System.Drawing.Point(12, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(825, 573)
        Me.TabControl1.TabIndex = 7
        '
        'Slovesátab
        '
        Me.Slovesátab.Controls.Add(Me.ListView1)
        Me.Slovesátab.Location = New System.Drawing.Point(4, 22)
        Me.Slovesátab.Name = "Slovesátab"
        Me.Slovesátab.Padding = New System.Windows.Forms.Padding(3)
        Me.Slovesátab.Size = New System.Drawing.Size(817, 547)
        Me.Slovesátab.TabIndex = 0
        Me.Slovesátab.Text = "slovesá"
        Me.Slovesátab.UseVisualStyleBackColor = True
        '
        'cirtoslovcia
        '
        Me.cirtoslovcia.Controls.Add(Me.ListView2)
        Me.cirtoslovcia.Location = New System.Drawing.Point(4, 22)
        Me.cirtoslovcia.Name = "cirtoslovcia"
        Me.cirtoslovcia.Padding = New System.Windows.Forms.Padding(3)
        Me.cirtoslovcia.Size = New System.Drawing.Size(817, 547)
        Me.cirtoslovcia.TabIndex = 1
        Me.cirtoslovcia.Text = "citoslovcia"
        Me.cirtoslovcia.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(3, 3)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(811, 541)
        Me.ListView2.TabIndex = 7
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'podstmená
        '
        Me.podstmená.Controls.Add(Me.ListView3)
        Me.podstmená.Location = New System.Drawing.Point(4, 22)
        Me.podstmená.Name = "podstmená"
        Me.podstmená.Padding = New System.Windows.Forms.Padding(3)
        Me.podstmená.Size = New System.Drawing.Size(817, 547)
        Me.podstmená.TabIndex = 2
        Me.podstmená.Text = "podst. mená"
        Me.podstmená.UseVisualStyleBackColor = True
        '
        'ListView3
        '
        Me.ListView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView3.GridLines = True
        Me.ListView3.Location = New System.Drawing.Point(3, 3)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(811, 541)
        Me.ListView3.TabIndex = 8
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'prídmená
        '
        Me.prídmená.Controls.Add(Me.ListView4)
        Me.prídmená.Location = New System.Drawing.Point(4, 22)
        Me.prídmená.Name = "prídmená"
        Me.prídmená.Padding = New System.Windows.Forms.Padding(3)
        Me.prídmená.Size = New System.Drawing.Size(817, 547)
        Me.prídmená.TabIndex = 3
        Me.prídmená.Text = "príd. mená"
        Me.prídmená.UseVisualStyleBackColor = True
        '
        'ListView4
        '
        Me.ListView4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView4.GridLines = True
        Me.ListView4.Location = New System.Drawing.Point(3, 3)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.Size = New System.Drawing.Size(811, 541)
        Me.ListView4.TabIndex = 7
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'č
        '
        Me.č.Controls.Add(Me.ListView5)
        Me.č.Location = New System.Drawing.Point(4, 22)
        Me.č.Name = "č"
        Me.č.Padding = New System.Windows.Forms.Padding(3)
        Me.č.Size = New System.Drawing.Size(817, 547)
        Me.č.TabIndex = 4
        Me.č.Text = "ostatné"
        Me.č.UseVisualStyleBackColor = True
        '
        'ListView5
        '
        Me.ListView5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView5.GridLines = True
        Me.ListView5.Location = New System.Drawing.Point(3, 3)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.Size = New System.Drawing.Size(811, 541)
        Me.ListView5.TabIndex = 7
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ListView6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(817, 547)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "výnimky"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ListView6
        '
        Me.ListView6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView6.GridLines = True
        Me.ListView6.Location = New System.Drawing.Point(3, 3)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.Size = New System.Drawing.Size(811, 541)
        Me.ListView6.TabIndex = 7
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'names
        '
        Me.names.Controls.Add(Me.ListView7)
        Me.names.Location = New System.Drawing.Point(4, 22)
        Me.names.Name = "names"
        Me.names.Padding = New System.Windows.Forms.Padding(3)
        Me.names.Size = New System.Drawing.Size(817, 547)
        Me.names.TabIndex = 6
        Me.names.Text = "names"
        Me.names.UseVisualStyleBackColor = True
        '
        'ListView7
        '
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.names1, Me.ColumnHeader1})
        Me.ListView7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView7.GridLines = True
        Me.ListView7.Location = New System.Drawing.Point(3, 3)
        Me.ListView7.Name = "ListView7"
        Me.ListView7.Size = New System.Drawing.Size(811, 541)
        Me.ListView7.TabIndex = 8
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'names1
        '
        Me.names1.Text = "name"
        Me.names1.Width = 172
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "0"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ListView8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(817, 547)
        Me.TabPage2.TabIndex = 7
        Me.TabPage2.Text = "Adjectives"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ListView8
        '
        Me.ListView8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView8.GridLines = True
        Me.ListView8.Location = New System.Drawing.Point(3, 3)
        Me.ListView8.Name = "ListView8"
        Me.ListView8.Size = New System.Drawing.Size(811, 541)
        Me.ListView8.TabIndex = 8
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.View = System.Windows.Forms.View.Details
        '
        'Numerals
        '
        Me.Numerals.Controls.Add(Me.ListView9)
        Me.Numerals.Location = New System.Drawing.Point(4, 22)
        Me.Numerals.Name = "Numerals"
        Me.Numerals.Padding = New System.Windows.Forms.Padding(3)
        Me.Numerals.Size = New System.Drawing.Size(817, 547)
        Me.Numerals.TabIndex = 8
        Me.Numerals.Text = "Numerals"
        Me.Numerals.UseVisualStyleBackColor = True
        '
        'ListView9
        '
        Me.ListView9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListView9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView9.GridLines = True
        Me.ListView9.Location = New System.Drawing.Point(3, 3)
        Me.ListView9.Name = "ListView9"
        Me.ListView9.Size = New System.Drawing.Size(811, 541)
        Me.ListView9.TabIndex = 9
        Me.ListView9.UseCompatibleStateImageBehavior = False
        Me.ListView9.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 119
        '
        'príslovky
        '
        Me.príslovky.Controls.Add(Me.ListView10)
        Me.príslovky.Location = New System.Drawing.Point(4, 22)
        Me.príslovky.Name = "príslovky"
        Me.príslovky.Padding = New System.Windows.Forms.Padding(3)
        Me.príslovky.Size = New System.Drawing.Size(817, 547)
        Me.príslovky.TabIndex = 9
        Me.príslovky.Text = "adverb"
        Me.príslovky.UseVisualStyleBackColor = True
        '
        'ListView10
        '
        Me.ListView10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView10.GridLines = True
        Me.ListView10.Location = New System.Drawing.Point(3, 3)
        Me.ListView10.Name = "ListView10"
        Me.ListView10.Size = New System.Drawing.Size(811, 541)
        Me.ListView10.TabIndex = 10
        Me.ListView10.UseCompatibleStateImageBehavior = False
        Me.ListView10.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 119
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(659, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(754, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "nové"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(211, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(293, 20)
        Me.TextBox1.TabIndex = 10
        '
        'Button3
        '
        Me.Button3.BackgroundImage = My.Resources.Resources.search_artdesigner_lv
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.Location = New System.Drawing.Point(510, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(51, 26)
        Me.Button3.TabIndex = 11
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "freq"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 608)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form2"
        Me.TabControl1.ResumeLayout(False)
        Me.Slovesátab.ResumeLayout(False)
        Me.cirtoslovcia.ResumeLayout(False)
        Me.podstmená.ResumeLayout(False)
        Me.prídmená.ResumeLayout(False)
        Me.č.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.names.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Numerals.ResumeLayout(False)
        Me.príslovky.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Slovesátab As System.Windows.Forms.TabPage
    Friend WithEvents cirtoslovcia As System.Windows.Forms.TabPage
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents podstmená As System.Windows.Forms.TabPage
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents prídmená As System.Windows.Forms.TabPage
    Friend WithEvents č As System.Windows.Forms.TabPage
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ListView6 As System.Windows.Forms.ListView
    Friend WithEvents names As System.Windows.Forms.TabPage
    Friend WithEvents ListView7 As System.Windows.Forms.ListView
    Friend WithEvents names1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ListView8 As System.Windows.Forms.ListView
    Friend WithEvents Numerals As System.Windows.Forms.TabPage
    Friend WithEvents ListView9 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents príslovky As System.Windows.Forms.TabPage
    Friend WithEvents ListView10 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
End Class
