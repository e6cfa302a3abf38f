Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.Tn1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.slovníkyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OdstrániťČiarkyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZobraziťSlovnéDruhyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NadstaveniaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordwordToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWordToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Addmissingquotemarks10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMissingCommaBeforeTheQuotes11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.up = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputTwinwodsFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tn2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AcceptsTab = True
        Me.RichTextBox1.AutoWordSelection = True
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.EnableAutoDragDrop = True
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(924, 227)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripButton4, Me.PrintToolStripButton, Me.toolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripSeparator2, Me.ToolStripButton6, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripComboBox1, Me.ToolStripComboBox2, Me.ToolStripButton7, Me.Tn1, Me.Tn2, Me.ToolStripButton8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(970, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "otvoriť súbor txt"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "uložiť ako txt súbor"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.File_RTF_icon
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "uložiť ako rtf súbor"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CutToolStripButton.Text = "C&ut"
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopyToolStripButton.Text = "&Copy"
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PasteToolStripButton.Text = "&Paste"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.Undo_icon
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "jeden krok dozadu"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources.Redo_icon
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "jeden krok dopredu"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.Actionsgonexticon
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "skontroluj jednu vetu"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.Arrowdoublerighticon
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "skontroluj celý text"
        Me.ToolStripButton3.ToolTipText = "skontroluj všeky vety"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(75, 25)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Enabled = False
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "ToolStripButton7"
        '
        'Tn1
        '
        Me.Tn1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tn1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Tn1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slovníkyToolStripMenuItem, Me.OdstrániťČiarkyToolStripMenuItem, Me.ZobraziťSlovnéDruhyToolStripMenuItem, Me.NadstaveniaToolStripMenuItem1, Me.up, Me.InputTwinwodsFileToolStripMenuItem, Me.HomeToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.Tn1.Image = CType(resources.GetObject("Tn1.Image"), System.Drawing.Image)
        Me.Tn1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tn1.Name = "Tn1"
        Me.Tn1.Size = New System.Drawing.Size(60, 22)
        Me.Tn1.Text = "nástroje"
        '
        'slovníkyToolStripMenuItem
        '
        Me.slovníkyToolStripMenuItem.Name = "slovníkyToolStripMenuItem"
        Me.slovníkyToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.slovníkyToolStripMenuItem.Text = "slovníky"
        '
        'OdstrániťČiarkyToolStripMenuItem
        '
        Me.OdstrániťČiarkyToolStripMenuItem.Name = "OdstrániťČiarkyToolStripMenuItem"
        Me.OdstrániťČiarkyToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.OdstrániťČiarkyToolStripMenuItem.Text = "odstrániť čiarky"
        '
        'ZobraziťSlovnéDruhyToolStripMenuItem
        '
        Me.ZobraziťSlovnéDruhyToolStripMenuItem.Name = "ZobraziťSlovnéDruhyToolStripMenuItem"
        Me.ZobraziťSlovnéDruhyToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ZobraziťSlovnéDruhyToolStripMenuItem.Text = "zobraziť slovné druhy"
        '
        'NadstaveniaToolStripMenuItem1
        '
        Me.NadstaveniaToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WordWordToolStripMenuItem1, Me.WordWordToolStripMenuItem2, Me.WordwordToolStripMenuItem3, Me.WordWordToolStripMenuItem4, Me.WordWordToolStripMenuItem5, Me.WordWordToolStripMenuItem6, Me.WordWordToolStripMenuItem7, Me.WordWordToolStripMenuItem8, Me.WordWordToolStripMenuItem9, Me.Addmissingquotemarks10, Me.AddMissingCommaBeforeTheQuotes11})
        Me.NadstaveniaToolStripMenuItem1.Name = "NadstaveniaToolStripMenuItem1"
        Me.NadstaveniaToolStripMenuItem1.Size = New System.Drawing.Size(189, 22)
        Me.NadstaveniaToolStripMenuItem1.Text = "nadstavenia"
        '
        'WordWordToolStripMenuItem1
        '
        Me.WordWordToolStripMenuItem1.Name = "WordWordToolStripMenuItem1"
        Me.WordWordToolStripMenuItem1.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem1.Text = "word , = word,"
        '
        'WordWordToolStripMenuItem2
        '
        Me.WordWordToolStripMenuItem2.Name = "WordWordToolStripMenuItem2"
        Me.WordWordToolStripMenuItem2.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem2.Text = "word :"" = word:"""
        '
        'WordwordToolStripMenuItem3
        '
        Me.WordwordToolStripMenuItem3.Name = "WordwordToolStripMenuItem3"
        Me.WordwordToolStripMenuItem3.Size = New System.Drawing.Size(296, 22)
        Me.WordwordToolStripMenuItem3.Text = """ word = ""word"
        '
        'WordWordToolStripMenuItem4
        '
        Me.WordWordToolStripMenuItem4.Name = "WordWordToolStripMenuItem4"
        Me.WordWordToolStripMenuItem4.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem4.Text = "word:""= word: """
        '
        'WordWordToolStripMenuItem5
        '
        Me.WordWordToolStripMenuItem5.Name = "WordWordToolStripMenuItem5"
        Me.WordWordToolStripMenuItem5.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem5.Text = "word"": = word: """
        '
        'WordWordToolStripMenuItem6
        '
        Me.WordWordToolStripMenuItem6.Name = "WordWordToolStripMenuItem6"
        Me.WordWordToolStripMenuItem6.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem6.Text = "correct spacing between comma and quotes"
        Me.WordWordToolStripMenuItem6.ToolTipText = " ""I hope you will be here,"" he said. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Lamarr said, ""The case is fa" &
    "r from over, and we will win.""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'WordWordToolStripMenuItem7
        '
        Me.WordWordToolStripMenuItem7.Name = "WordWordToolStripMenuItem7"
        Me.WordWordToolStripMenuItem7.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem7.Text = "word"", = word,"""
        '
        'WordWordToolStripMenuItem8
        '
        Me.WordWordToolStripMenuItem8.Name = "WordWordToolStripMenuItem8"
        Me.WordWordToolStripMenuItem8.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem8.Text = ",word =, word"
        '
        'WordWordToolStripMenuItem9
        '
        Me.WordWordToolStripMenuItem9.Name = "WordWordToolStripMenuItem9"
        Me.WordWordToolStripMenuItem9.Size = New System.Drawing.Size(296, 22)
        Me.WordWordToolStripMenuItem9.Text = "word , = word, in sentence"
        '
        'Addmissingquotemarks10
        '
        Me.Addmissingquotemarks10.Name = "Addmissingquotemarks10"
        Me.Addmissingquotemarks10.Size = New System.Drawing.Size(296, 22)
        Me.Addmissingquotemarks10.Text = "Add missing quote marks"
        '
        'AddMissingCommaBeforeTheQuotes11
        '
        Me.AddMissingCommaBeforeTheQuotes11.Name = "AddMissingCommaBeforeTheQuotes11"
        Me.AddMissingCommaBeforeTheQuotes11.Size = New System.Drawing.Size(296, 22)
        Me.AddMissingCommaBeforeTheQuotes11.Text = "Add missing comma before the quotes "
        '
        'up
        '
        Me.up.Name = "up"
        Me.up.Size = New System.Drawing.Size(189, 22)
        Me.up.Text = "kúpiť plnú verziu"
        '
        'InputTwinwodsFileToolStripMenuItem
        '
        Me.InputTwinwodsFileToolStripMenuItem.Name = "InputTwinwodsFileToolStripMenuItem"
        Me.InputTwinwodsFileToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.InputTwinwodsFileToolStripMenuItem.Text = "input twinwods file"
        '
        'HomeToolStripMenuItem
        '
        Me.HomeToolStripMenuItem.Name = "HomeToolStripMenuItem"
        Me.HomeToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.HomeToolStripMenuItem.Text = "home"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AboutToolStripMenuItem.Text = "about"
        '
        'Tn2
        '
        Me.Tn2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tn2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Tn2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.Tn2.Image = CType(resources.GetObject("Tn2.Image"), System.Drawing.Image)
        Me.Tn2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tn2.Name = "Tn2"
        Me.Tn2.Size = New System.Drawing.Size(45, 22)
        Me.Tn2.Text = "jazyk"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem1.Text = "slovenčina"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem2.Text = "čeština"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem3.Text = "angličtina"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Enabled = True
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        Me.ToolStripButton8.Visible = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(306, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "......"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.AcceptsTab = True
        Me.RichTextBox2.AutoWordSelection = True
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox2.HideSelection = False
        Me.RichTextBox2.Location = New System.Drawing.Point(3, 239)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(924, 231)
        Me.RichTextBox2.TabIndex = 4
        Me.RichTextBox2.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(536, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "......"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RichTextBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RichTextBox2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(24, 124)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(945, 473)
        Me.TableLayoutPanel1.TabIndex = 210
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Interval = 6000
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(828, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 211
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(970, 604)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Form1"
        Me.Text = "comma"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
End Class
