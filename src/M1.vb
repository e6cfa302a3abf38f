''' <summary>
''' State shared by the main window and the rule checks: the rule switches, the answers kept in
''' settings, the adverb and affix lists, the context menu of the text boxes and the sentence
''' counter stored at exit.
''' </summary>
Module M1
    ' Spacing and quote rules; Form1 sets them from the settings and the nadstavenia menu.
    Public opravamedzierpred_boo As Boolean = True
    Public opravamedzierza_boo As Boolean = True
    Public oprava_úvodzovkyzpozačiarky_dopredu_boo As Boolean = True
    Public oprava_úvodzovkyodstránenie_medzery_boo As Boolean = True
    Public oprava_úvodzovkyzpozadvojbodky_dopredu_boo As Boolean = True
    Public oprava_dvojbodkapridanie_medzery_boo As Boolean = True
    Public odstranenie_medzery_za_úvodzovkami_boo As Boolean = True
    Public odstranenie_medzery_pred_dvojbodkou_s_úvodzovkami_boo As Boolean = True
    Public odstranenie_medzery_preklepu_boo As Boolean = True
    Public pridanie_chýbajúcich_úvodzoviek_boo As Boolean = True
    Public chýbajúca_čiarka_pred_úvodzovkami_boo As Boolean = True

    Public always_add_space_boo As Boolean = False
    Public msgbox_rovnaké_slovnédruhy_boo As Boolean = True
    Public novaverzia As Boolean = False
    Public pocetviet As Integer = 0
    Public driveSerial As String = String.Empty

    ''' <summary>
    ''' TripleDES with a key made from the SHA1 hash of the given text.
    ''' </summary>
    Public Class Simple3Des
        Private TripleDes As New Security.Cryptography.TripleDESCryptoServiceProvider

        Public Sub New(ByVal key As String)
            TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
            TripleDes.IV = TruncateHash(String.Empty, TripleDes.BlockSize \ 8)
        End Sub

        Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
            Dim hash() As Byte = New Security.Cryptography.SHA1CryptoServiceProvider().ComputeHash(Text.Encoding.Unicode.GetBytes(key))
            ReDim Preserve hash(length - 1)
            Return hash
        End Function

        Public Function EncryptData(ByVal plaintext As String) As String
            Dim plaintextBytes() As Byte = Text.Encoding.Unicode.GetBytes(plaintext)
            Dim ms As New IO.MemoryStream
            Dim encStream As New Security.Cryptography.CryptoStream(ms, TripleDes.CreateEncryptor(), Security.Cryptography.CryptoStreamMode.Write)
            encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
            encStream.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray)
        End Function
    End Class

    ''' <summary>
    ''' Puts the answers kept in settings back into M1 and identifies the drive the program runs
    ''' from by its root, format and size.
    ''' </summary>
    Sub ghj()
        always_add_space_boo = My.Settings.always
        msgbox_rovnaké_slovnédruhy_boo = My.Settings.msgboxshow
        Try
            Dim drive As New IO.DriveInfo(IO.Path.GetPathRoot(Application.StartupPath))
            driveSerial = drive.Name & drive.DriveFormat & drive.TotalSize
        Catch ex As Exception
            driveSerial = IO.Path.GetPathRoot(Application.StartupPath)
        End Try
    End Sub

    ''' <summary>
    ''' Fills príslovkylist with the adverbs without their flags. A fresh classification is kept
    ''' in dicpríslovkypath; otherwise the list comes back from that file.
    ''' </summary>
    Sub adverbload()
        príslovkylist.Clear()
        If dicpríslovky.Count > 0 Then
            For Each line As String In dicpríslovky
                Dim word As String = String.Empty
                removebackslash(line, word, "")
                príslovkylist.Add(word.ToLower)
            Next
            My.Computer.FileSystem.WriteAllText(dicpríslovkypath, String.Join(vbLf, príslovkylist), False)
        ElseIf My.Computer.FileSystem.FileExists(dicpríslovkypath) Then
            príslovkylist.AddRange(My.Computer.FileSystem.ReadAllText(dicpríslovkypath, Text.Encoding.UTF8).Split(vbLf))
            príslovkylist.RemoveAll(Function(w) w = String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Sorts the prefix and suffix rules of the language's aff into nouns, adjectives and verbs by
    ''' their flag letter. Header lines (flag, cross product, count) are left out.
    ''' </summary>
    Sub initload()
        Form1.Timer1.Stop()
        For Each rules As List(Of String) In {affPFXp, affPFXa, affPFXv, affSFXp, affSFXa, affSFXv}
            rules.Clear()
        Next
        For Each line As String In aff
            Dim fields As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length >= 4 AndAlso (fields(0) = "PFX" Or fields(0) = "SFX") AndAlso Not IsNumeric(fields(3)) Then
                Dim rule As String = line.TrimEnd(ControlChars.Cr)
                Dim prefix As Boolean = fields(0) = "PFX"
                If podstmenaflag.Contains(fields(1)) Then
                    If prefix Then affPFXp.Add(rule) Else affSFXp.Add(rule)
                End If
                If prídmenaflag.Contains(fields(1)) Then
                    If prefix Then affPFXa.Add(rule) Else affSFXa.Add(rule)
                End If
                If verbflag.Contains(fields(1)) Then
                    If prefix Then affPFXv.Add(rule) Else affSFXv.Add(rule)
                End If
            End If
        Next
    End Sub

    Sub initfinish()
        ' Dispose, unlike Close, also takes the splash away while a message box of the start is
        ' open: Mono ignores Close during another form's modal loop.
        SplashScreen3.Dispose()
    End Sub

    Sub Timer2()
        Form1.Timer2.Stop()
    End Sub

    ''' <summary>
    ''' Gives both text boxes a right-click menu in the current language. Cut and copy act on the
    ''' box that was clicked, paste goes into RichTextBox1 as on the toolbar.
    ''' </summary>
    Sub AddContextMenu()
        For Each box As RichTextBox In {Form1.RichTextBox1, Form1.RichTextBox2}
            Dim target As RichTextBox = box
            Dim menu As New ContextMenuStrip
            AddHandler menu.Items.Add(cut).Click, Sub() target.Cut()
            AddHandler menu.Items.Add(copy).Click, Sub() target.Copy()
            AddHandler menu.Items.Add(paste).Click, Sub() pasterch1()
            box.ContextMenuStrip = menu
        Next
    End Sub

    Sub pasterch1()
        If Clipboard.ContainsText Then
            Form1.RichTextBox1.SelectedText = Clipboard.GetText
        End If
    End Sub

    Sub keydown()
        Form2.Show()
    End Sub
End Module
