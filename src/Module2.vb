' Holds the program-wide language tables: word lists, dictionary flag codes, dictionary file paths
' and display strings. It also has four subs, slovenčina, english, čeština and taliančina, and
' each one switches all of these tables to one language. A language sub first repoints the path
' fields and reads that language's main dictionary into Form1.dic. It then replaces the word
' arrays, clears and refills the List and Dictionary fields, rebuilds the combined lists, and
' finally sets the display strings and Form1.Text. Other code reads these Public fields directly,
' so a language sub has to run before they are used. Any field a sub does not assign keeps the
' value left by the previously called sub, or by its initializer.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Globalization
''' <summary>
''' As a Module, every member here is Shared, so each field is one value for the whole program; the
''' subs change that state in place and return nothing.
''' </summary>
Module Module2

    ''' <summary>
    ''' Arrays declared without an initializer are Nothing until a language sub assigns them; verbs
    ''' is assigned by none of the subs here, and oppositewords by english only, so after only
    ''' slovenčina, čeština or taliančina has run they are still Nothing.
    ''' </summary>
    Public samohlásky() As String
    ''' <summary>
    ''' A two-column table of word pairs with column 0 and column 1 of each row; the subs assign 7
    ''' rows (slovenčina), 10 (english), 9 (čeština) and 3 (taliančina), and GetLength(0) gives that
    ''' row count.
    ''' </summary>
    Public spojkakombočiarka(,) As String
    ''' <summary>
    ''' Same two-column layout as spojkakombočiarka, filled only by english with 37 rows; "right"
    ''' appears twice in column 0, so a search by the first word can match two rows.
    ''' </summary>
    Public oppositewords(,) As String
    Public verbs() As String
    ''' <summary>
    ''' The *flag arrays group single-character dictionary flags by word class for the active
    ''' language; one letter means different things per language: "Y" is in prídmenaflag for
    ''' slovenčina and čeština but in alterprídmenaflag and alterverbflag for english, so a flag
    ''' test only makes sense against the same language's dictionary.
    ''' </summary>
    Public podstmenaflag() As String
    Public prídmenaflag() As String
    Public verbflag() As String
    Public numeralsflag() As String
    Public násobkyflag() As String
    Public príslovkaflag() As String
    Public otherflag() As String
    ''' <summary>
    ''' Display strings set by slovenčina, english and čeština; taliančina does not assign cut, copy
    ''' or paste, so they keep the previous language's text there.
    ''' </summary>
    Public cut As String
    Public copy As String
    Public paste As String
    Public odstrániťčiarky As String
    ''' <summary>
    ''' Unlike dicfile, this holds a full path with path already prepended; each language sub points
    ''' it at the customverbs file inside that language's DIC folder.
    ''' </summary>
    Public custdic As String
    ''' <summary>
    ''' Assigned only by english; after the other subs they keep the English arrays, or Nothing if
    ''' english never ran.
    ''' </summary>
    Public alterpodstmenaflag() As String
    Public alterprídmenaflag() As String
    Public alterverbflag() As String
    ''' <summary>
    ''' Ending lists grouped by class; each sub that assigns them then concatenates all four into
    ''' prípony, so prípony matches their combined contents only after that rebuild step.
    ''' </summary>
    Public zaponypo() As String
    Public zaponyverb() As String
    Public zaponyprid() As String
    Public zaponypríslovky() As String
    Public t5405 As String

    '*****************************************************************************************
    'nastavenie triedenia
    Public classshow As Integer = My.Settings.classshowas

    'nastavenie triedenia
    Public classshowforeach As Integer = My.Settings.classforeach
    '************************************************************
    'čísla jazykov 0...slov,1...češ,2...eng,3...autodetect
    '************************************************************
    ''slovníky
    Public path As String = Application.StartupPath

    ''' <summary>
    ''' Starts as a one-element array so aff(0) can be indexed before any .aff file is read;
    ''' slovenčina and čeština replace it with their .aff lines, while english and taliančina leave
    ''' whatever it already held.
    ''' </summary>
    Public aff() As String = {""}

    Public affPFXp As New List(Of String)
    Public affPFXa As New List(Of String)
    Public affPFXv As New List(Of String)
    Public affSFXp As New List(Of String)
    Public affSFXa As New List(Of String)
    Public affSFXv As New List(Of String)

    ''' <summary>
    ''' Maps a dictionary flag letter to a readable description. The default comparer is
    ''' case-sensitive, so in slovenčina "Z" and "z" are separate keys. Subs that fill it call Clear
    ''' first because Dictionary.Add throws on a key already present and a sub may run more than
    ''' once; taliančina neither clears nor fills it, so the previous language's map stays.
    ''' </summary>
    Public koddruhov As New Dictionary(Of String, String)

    ''' <summary>
    ''' The one-element defaults keep these arrays non-Nothing before any language sub runs, so a
    ''' loop or Contains over them works at start-up. spojkyniekekdysčiarkoupodradovacie and
    ''' spojkymoreclass are assigned only by english.
    ''' </summary>
    Public spojkyniekekdysčiarkoupodradovacie() As String = {""}
    Public spojkyakočiarky() As String = {""}
    Public spojkymoreclass() As String = {""}
    Public exceptaiajanialeboči() As String = {""}
    Public spojkysčiarkou() As String = {""}

    Public spojkakombočiarkalist As New List(Of List(Of String))

    Public zamenasmedzi() As String = {""}
    ''' <summary>
    ''' Keyed 0 to 8, each value a word array. The subs assign through the indexer, which adds a
    ''' missing key and replaces an existing one, so a key a sub skips keeps the earlier language's
    ''' array. slovenčina never assigns key 5: if no earlier sub set it, the key is absent and the
    ''' indexer throws KeyNotFoundException on read.
    ''' </summary>
    Public zamena As New Dictionary(Of Integer, String())
    Public koncovka() As String = {""}
    Public predložkapred() As String = {""}
    Public modálneverbs() As String = {""}
    Public pomocnéverbs() As String = {""}
    ''' <summary>
    ''' Cleared and refilled with AddRange by each sub; duplicates are kept, so the čeština list
    ''' holds "jedna" and "dvě" twice and "devítinám" three times, which Contains ignores but Count
    ''' includes.
    ''' </summary>
    Public číslovky As New List(Of String)
    Public násobky As New List(Of String)


    Public častice() As String = {""}
    Public predpony() As String = {""}
    Public neurcitéčíslovky() As String = {""}

    Public príslovkylist As New List(Of String)

    Public podstprídarray As New List(Of String)
    Public slovesa As New List(Of String)
    Public neurcitky As New List(Of String)
    Public slovpodstmena As New List(Of String)

    Public citoslovcia As New List(Of String)
    Public exceptions() As String = {""}
    Public contractions() As String = {""}
    Public recnickeot() As String = {""}
    ''' <summary>
    ''' The initializer has 12 endings; slovenčina replaces it with 6 by dropping "o" and the five
    ''' entries that equal koncovkyseries, čeština uses 3 of its own, and english and taliančina
    ''' leave the previous array.
    ''' </summary>
    Public koncovkyprídavnýchpodstatnýchmien() As String = {"ňa", "ň", "ť", "ro", "o", "t", "ti", "k", "ku", "ov", "ky", "om"}
    Public koncovkyseries() As String = {"k", "ku", "ov", "ky", "om"}

    ''' <summary>
    ''' Declared with upper bound 9, giving ten empty slots until a language sub replaces the whole
    ''' array with nine labels indexed 0 to 8.
    ''' </summary>
    Public kodzamen(9) As String
    Public kodverbs As New Dictionary(Of Integer, String)
    ''premenne
    Public dicpodstpath As String = path & "/DIC/SK/sk_po.dic"
    ''' <summary>
    ''' These initializers concatenate path, which must stay declared above them because module
    ''' fields initialize in declaration order. Every language sub reassigns them, except that
    ''' taliančina leaves dicpríslovkypath and dicprpodstmenápath as the previous language set them.
    ''' </summary>
    Public dicpridpath As String = path & "/DIC/SK/sk_pr.dic"
    Public dicverbpath As String = path & "/DIC/SK/sk_ve.dic"
    Public dicrestpath As String = path & "/DIC/SK/sk_re.dic"
    Public dicnumepath As String = path & "/DIC/SK/sk_nu.dic"
    Public dicpríslovkypath As String = path & "/DIC/SK/sk_adv.dic"
    Public dicwtpath As String = path & "/DIC/EN/wordtwins.dic"
    Public dicprpodstmenápath As String = path & "/DIC/SK/pr_pom.txt"
    ''' <summary>
    ''' Only english gives these two a path; slovenčina, čeština and taliančina clear them.
    ''' </summary>
    Public dicverbsalsonounpath As String = path & "/DIC/EN/verbsalsonouns.dic"
    Public dicmorelasspath As String = path & "/DIC/EN/mclass.dic"
    ''' <summary>
    ''' citoslovciafile, dicfile and verbfile hold paths relative to path, unlike the dic*path
    ''' fields, which already include it. The loads of dicfile in the language subs prepend path
    ''' themselves.
    ''' </summary>
    Public citoslovciafile As String = "/DIC/SK/citoslovcia.txt"
    Public dicfile As String = "/DIC/SK/sk_SK.dic"
    Public verbfile As String = "/DIC/SK/verb.txt"

    ''' <summary>
    ''' Rebuilt at the end of each language sub as spojkysčiarkou followed by častice; slovenčina
    ''' gives 15 + 15 = 30 entries and english 7 + 10 = 17.
    ''' </summary>
    Public spojkyačastice As New List(Of String)


    'spoločné
    'slovný druh
    '***********************************************************
    '***********************************************************
    Public dicadjectivespath As String = path & "/DIC/EN/adj.dic"

    Public adjectives As New List(Of String)
    '***********************************************************
    Public neurčitokend As String = "ť"

    ''''''custom dic
    ''''''''''''''''''''''
    Public novaverziaskdic As Boolean = False
    ''' <summary>
    ''' Defaults shown before any language sub runs. Spacing differs by language: slovenčina sets "
    ''' slovesné " with a blank on each side, while čeština sets "sloveso " with only a trailing
    ''' blank, and concatenated text reflects that.
    ''' </summary>
    Public slovesné As String = " slovesné"
    Public podstmenadruh As String = " podstatné mená"
    Public prídmenadruh As String = " prídavné mená"
    Public prídavné As String = " prídavné "
    Public ostatnédruh As String = " ostatné"
    Public slovesodruh As String = " sloveso"
    Public slovesá As String = "slovesá"
    Public pomocnédruh As String = " pomocné"
    Public modálnedruh As String = " modálne"
    Public číslovkadruh As String = " číslovka"
    ''' <summary>
    ''' Only english and taliančina reassign this one; slovenčina and čeština keep the initializer
    ''' value or the last english or taliančina text.
    ''' </summary>
    Public neurcitéčíslovkydruh As String = "neurčitá číslovka"
    Public zamenodruh As String = " zameno"
    Public predložkadruh As String = " predložka"
    Public citoslovcedruh As String = " citoslovce"
    Public časticadruh As String = " častica"
    Public spojkydruh As String = " spojka"
    Public príslovkydruh As String = " príslovky"
    '''''''
    Public pridaných As String = " pridaných "
    Public čiarok As String = " čiarok"
    Public malobyť As String = " malo byť "
    Public navrhovaných As String = "navrhovaných "
    Public spolu As String = "spolu "
    Public relúsp As String = "relatívna úspešnosť "
    Public veta As String = ". veta"
    Public chýbalo As String = " chýbalo"
    Public počet As String = " počet"
    Public eštechýba As String = " ešte chýba "
    Public úspešnosť As String = " úspešnosť "
    Public znovunačítať As String = "znovu načítať"
    ''''''''''''''''''
    Public skryťslov As String = "Skryť slovné druhy"
    Public zobraziťslov As String = "Zobraziť slovné druhy"
    Public názovoprogramu As String = "čiarka"
    Public alebo As String = "alebo"
    Public jazyk As String = "jazyk"
    Public slov As String = "slovenčina"
    Public češ As String = "čeština"
    Public eng As String = "angličtina"
    Public nástroje As String = "nástroje"
    Public slovníky As String = "kontrola slovníkov"
    Public buyfullvesion As String = "buy full vesion"
    Public nadstavenia As String = "nadstavenia"
    Public Missingspace As String = "na začiatku vety chýba medzera. Vložiť medzeru? "
    Public always As String = "vždy vkladať chýbajúcu medzeru? "
    Public namelng As String = "name"
    Public placelng As String = "place"
    Public násobok As String = "násobok"
    Public wordclass As String = "slovné druhy"
    Public exceptionlng As String = "výnimky"
    ''' <summary>
    ''' Nothing until english assigns it; the list holds mostly paired -ed and -ing forms of the
    ''' same stem.
    ''' </summary>
    Public dic_ed_ing_adjectives() As String

    Public dicpodst As New List(Of String)
    Public dicrid As New List(Of String)
    Public dicrverb As New List(Of String)
    Public dicrrest As New List(Of String)
    Public dicnumerals As New List(Of String)
    Public dicpríslovky As New List(Of String)
    Public dicverbsalsonouns As New List(Of String)
    Public dicmclasslist As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' uvhore1 is a single straight double-quote character, written as four quotes because VB
    ''' escapes a quote inside a literal by doubling it.
    ''' </summary>
    Public uvdole As String = "„"
    Public uvhore1 As String = """"
    Public uvhore2 As String = Chr(147)
    ''' <summary>
    ''' Enumerated once at module initialization; CultureTypes.AllCultures includes neutral and
    ''' specific cultures.
    ''' </summary>
    Public cultures() As CultureInfo = CultureInfo.GetCultures(CultureTypes.AllCultures)
    ''' <summary>
    ''' english replaces this with the same words plus "as", slovenčina and čeština replace it with
    ''' a one-element array, and taliančina leaves it as it was.
    ''' </summary>
    Public spojkyostatné() As String = {"than", "either", "neither"}
    Public prípony As New List(Of String)
    ''' <summary>
    ''' taliančina does not reassign Ar, An, Nis or iffy, so the previous language's wording stays.
    ''' </summary>
    Public Ar As String = "Are "
    Public An As String = " And "
    Public Nis As String = " words in series? "
    Public iffy As String = "If yes, program input comma"
    Public isth As String = "Is this verb "
    Public asno As String = "  Is used as a noun? "
    Public ger As String = "Gerunds"
    ''' <summary>
    ''' An empty array rather than Nothing, so Length is 0 and a loop over it does nothing until
    ''' english fills it.
    ''' </summary>
    Public zaponypridalternate() As String = {}

    '''''

    Sub slovenčina()

        ' Blanks the two paths that only english fills, so they no longer point at English files
        ' once the Slovak tables are active.
        dicmorelasspath = ""
        dicverbsalsonounpath = ""
        'sk dic
        'moja verzie

        custdic = path & "/DIC/SK/customverbs.txt"
        ' The Slovak dictionary path is written out here because dicfile is reassigned only further
        ' down. Using dicfile on this line would read the creation time of the previous language's
        ' file.
        Form1.dsakSKDIC = My.Computer.FileSystem.GetFileInfo(path & "/DIC/SK/sk_SK.dic").CreationTime
        ' All Slovak dictionary paths are rebuilt from path here; dicwtpath now points into the SK
        ' folder, whereas its field initializer points into EN.
        dicpodstpath = path & "/DIC/SK/sk_po.dic"
        dicpridpath = path & "/DIC/SK/sk_pr.dic"
        dicverbpath = path & "/DIC/SK/sk_ve.dic"
        dicrestpath = path & "/DIC/SK/sk_re.dic"
        dicnumepath = path & "/DIC/SK/sk_nu.dic"
        dicpríslovkypath = path & "/DIC/SK/sk_adv.dic"
        dicwtpath = path & "/DIC/SK/wordtwins.dic"
        dicprpodstmenápath = path & "/DIC/SK/pr_pom.txt"


        ' These relative paths must be set before the Form1.dic read that follows, which prepends
        ' path to dicfile.
        verbfile = "/DIC/SK/verb.txt"
        dicfile = "/DIC/SK/sk_SK.dic"
        citoslovciafile = "/DIC/SK/citoslovcia.txt"
        ' After another language, Form1.dic holds that language's words until it is read again.
        Form1.dic = Split(My.Computer.FileSystem.ReadAllText(path & dicfile, System.Text.Encoding.UTF8), vbLf)

        ' The .aff read uses a Try with an empty Catch: if the file is missing or unreadable the
        ' exception is discarded and aff keeps its earlier contents. The sk_SK.dic read above has
        ' no Try, so if it fails the sub stops with the paths already switched and no word list
        ' changed.
        Try


            ' Splitting on vbLf alone leaves a trailing carriage return on each element when the
            ' file has CRLF line endings; Form1.dic is split the same way.
            aff = Split(My.Computer.FileSystem.ReadAllText(path & "/DIC/SK/sk_SK.aff", System.Text.Encoding.UTF8), vbLf)

        Catch

        End Try

        ' Has to run before the Add calls below; otherwise a repeated call would try to add keys
        ' that are already there.
        koddruhov.Clear()

        With koddruhov
            .Add("Z", "žena – množné číslo")
            .Add("z", "žena-iba jednotné číslo")
            .Add("U", "ulica")
            .Add("D", "dlaň")
            .Add("K", "kosť")
            .Add("M", "mesto")
            .Add("S", "srdce")
            .Add("V", "vysvedčenie")
            .Add("A", "dievča")
            .Add("C", "chlap a kuli")
            .Add("H", "hrdina")
            .Add("B", "vzor dub")
            .Add("b", "vzor dub, kde v Genitíve Singuláru je -u a v lokále -e ")
            .Add("o", "vzor dub, kde v Genitíve Singuláru je -a a v lokále -i")
            .Add("O", "dub – zámen hlások v koncovke (výrobok, zárodok, výstrižok)")
            .Add("J", "stroj")
            .Add("L", "zvieracie podstatné mená mužského rodu (capko -> -ovia; nerobí dvojtvary -y/-ovia)")
            .Add("q", "pomnožné")
            .Add("Y", "prídavné mená – všetky,) ")
            .Add("I", "prídavné mená zakončené na -í")
            .Add("P", "stupňovanie prídavných mien – 2. stupeň")
            .Add("F", "stupňovanie prídavných mien – 3. stupeň")
            .Add("X", "slovesá podľa vzorov chytať, robiť s krátkou koncovkou")
            .Add("E", "slovesá podľa vzorov chytať, robiť s dlhou koncovkou")
            .Add("W", "slovesá podľa vzorov pracovať")
            .Add("T", "slovesá podľa vzorov česať")
            .Add("R", "slovesá podľa vzorov kričať, brať")
            .Add("č", "násobky pre číslovky")
        End With

        ' Each assignment replaces the previous language's array; slovenčina does not assign
        ' násobkyflag, otherflag or the alter*flag arrays, which keep their previous values.
        podstmenaflag = New String() {"z", "Z", "U", "D", "K", "M", "S", "V", "A", "C", "H", "B", "b", "o", "O", "J", "L", "Q"}
        prídmenaflag = New String() {"Y", "I", "F", "P"}

        verbflag = New String() {"X", "E", "W", "T", "R"}
        numeralsflag = New String() {"č"}
        príslovkaflag = New String() {"m"}
        ' english and čeština set "t" and taliančina does not assign this field, so after
        ' taliančina it holds the ending of the previous language.
        neurčitokend = "ť"

        spojkyostatné = New String() {""}
        spojkyakočiarky = New String() {"a", "i", "aj", "ani", "alebo", "či"}
        exceptaiajanialeboči = New String() {"preto", "teda", "tak", "predsa", "jednako", "to", "pritom"}
        spojkysčiarkou = New String() {"tak", "lebo", "že", "žeby", "ale", "čo", "ba", "veď", "nože", "keď", "pretože", "hoci", "kým", "no", "lenže"}


        ' Assigning a new two-dimensional literal replaces the whole array; with 7 rows here,
        ' GetLength(0) = 7 and column index 1 is the second word of each pair.
        spojkakombočiarka = {{"i", "i"}, {"aj", "aj"}, {"alebo", "alebo"}, {"ani", "ani"}, {"buď", "alebo"}, {"či", "alebo"}, {"či", "či"}}

        zamenasmedzi = New String() {"aký", "akých", "akými", "akýmsi", "akým", "aké", "aká", "akí", "akýsi", "ktorý", "ktorým", "ktorých", "ktorými", "ktoré", "ktorú", "ktorá", "ktorí", "ktorýsi", "ktorým", "ktorými", "ktorási", "kde", "kedy", "koľký", "koľkých", "koľké", "koľkú", "koľká", "koľkí"}

        ' slovenčina assigns keys 0 to 4 and 6 to 8; key 5 keeps the array stored by an earlier
        ' language sub.
        zamena(0) = New String() {"ja", "ty", "on", "ona", "ono", "my", "vy", "oni", "ony", "mňa", "ma", "teba", "neho", "nej", "ťa", "mne", "mi", "tebe", "nemu", "jemu", "mu", "im", "nim", "mnou", "ti", "tebou", "ním", "ňou", "ho", "nás", "nám", "vás", "vám", "nich", "nimi", "nami", "vami"}
        zamena(1) = New String() {"môj", "tvoj", "jeho", "jej", "náš", "váš", "ich"}
        zamena(2) = New String() {"seba", "sa", "sebe", "si"}
        zamena(3) = New String() {"svoj", "svoje", "svoja", "svoji", "svojim", "tvoj", "tvoje", "tvoja", "tvoji", "tvojím", "môj", "moje", "moja", "moji", "mojim", "mojím"}
        zamena(4) = New String() {"ten", "tá", "to", "tí", "tie", "tento", "táto", "túto", "toto", "títo", "tieto", "tamtie", "tamten", "onen", "oné"}
        zamena(6) = New String() {"akému", "ako", "kto", "čo", "čí", "aký", "ktorý", "ktorým", "ktorých", "ktorými", "ktoré", "ktorú", "ktorá", "ktorí", "ktorýsi", "ktorým", "ktorými", "ktorási", "ktorúsi", "kde", "kedy", "prečo", "koľko", "koľký", "koľkí", "koľkokrát", "komu"}

        zamena(7) = New String() {"akokoľvek", "dajakému", "dakto", "dakde", "dači", "bárskoľko", "hocikam", "hocikde", "nejako", "niečo", "niekto", "niekoľkokrát", "kdekoľvek", "kedysi", "komusi", "ktokoľvek", "ktoviekam", "ktosi", "ktoviekoľko", "málokedy", "podaktorí", "sotvačo", "volačo", "všeličo", "zriedkakedy"}
        zamena(8) = New String() {"istý", "iný", "každý", "všetci", "všetok", "všetko", "všetkým", "nikto", "nikde", "nikdy", "nikomu", "nijaký", "nijakému", "nijakého", "nijakou", "nijako", "nič", "ničí", "sám", "samý", "sami", "samy", "všade", "vždy"}
        ' Nine labels, indexes 0 to 8, replacing the ten-slot array from the declaration.
        kodzamen = New String() {"Osobné základné", "Osobné privlastňovacie", "Zvratné základné", "Zvratné privlastňovacie", "Ukazovacie", "Opytovacie", "Vzťažné (v podraďovacích súvetiach)", "Neurčité", "Vymedzovacie"}
        koncovka = New String() {"í", "ý"}
        samohlásky = New String() {"a", "i", "u", "e", "y", "o", "á", "í", "ú", "é", "ý", "ó"}
        predložkapred = New String() {"s", "medzi", "z", "zo", "v", "pre", "od", "do", "k", "ku", "na", "nad", "pri", "pod", "pred", "za", "oproti", "proti", "naproti"}
        ' Leaves the six entries of the initializer that are not also in koncovkyseries or equal
        ' to "o"; english and taliančina never reassign this field.
        koncovkyprídavnýchpodstatnýchmien = New String() {"ňa", "ň", "ť", "ro", "t", "ti"}
        koncovkyseries = New String() {"k", "ku", "ov", "ky", "om"}
        ' Negated forms are listed explicitly with the "ne" prefix rather than derived, so a
        ' lookup matches only the exact spellings present here.
        modálneverbs = New String() {"chcieť", "chcel", "chcete", "chceme", "chceli", "chcú", "musieť", "musel", "musíte", "musíme", "museli", "musia",
                   "môcť", "mohol", "môžete", "môžeme", "mohli", "môžu",
                    "smieť", "smel", "smiete", "smieme", "smeli", "smú",
                     "mať", "má", "máš", "máte", "mal", "mali", "máme", "majú", "majúc", "nechcieť", "nechcel", "nechcete", "nechceme", "nechceli", "nechcú", "nemusieť", "nemusel", "nemusíte", "nemusíme", "nemuseli", "nemusia",
                      "nemôcť", "nemohol", "nemôžete", "nemôžeme", "nemohli", "nemôžu",
                     "nesmieť", "nesmel", "nesmiete", "nesmieme", "nesmeli", "nesmú",
                      "nemať", "nemá", "nemáš", "nemáte", "nemal", "nemali", "nemáme", "nemajú", "nemajúc"
                }
        pomocnéverbs = New String() {"ísť", "idem", "ideš", "ideme", "idú", "idete",
                   "pôjdem", "pôjdeš", "pôjdeme", "pôjdu", "pôjdete", "pôjduc",
                    "byť", "je", "sú", "sme", "bude", "budem", "budeme", "budete", "budú",
                     "začať", "začína", "začinali", "začne", "začneš", "začnete", "začnite", "začni", "začnú", "začal", "začali", "začnúc", "začnuvší", "začínať",
                      "prestať", "prestáva", "pretávajú", "prestane", "prestaneš", "prestanete", "prestaň", "prestanú", "prestal", "prestali", "prestávať",
                      "ostať", "ostáva", "ostávajú", "ostane", "ostaneš", "ostanete", "ostaň", "ostanú", "ostal", "ostali", "ostávať",
                      "zostať", "zostáva", "zostávajú", "zostane", "zostaneš", "zostanete", "zostaň", "zostanú", "zostal", "zostali", "zostávať",
                      "neísť", "neidem", "neideš", "neideme", "neidú", "neidete",
                      "nepôjdem", "nepôjdeš", "nepôjdeme", "nepôjdu", "nepôjdete", "nepôjduc",
                      "nebyť", "nebud", "nebudem", "nebudeme", "nebudete", "nebudú",
                      "nezačať", "nezačina", "nezačinali", "nezačne", "nezačneš", "nezačnete", "nezačnite", "nezačni", "nezačnú", "nezačal", "nezačali", "nezačnúc", "nezačnuvší", "nezačínať",
                      "neprestať", "neprestáva", "neprestávajú", "neprestane", "neprestaneš", "neprestanete", "neprestaň", "neprestanú", "neprestal", "neprestali", "neprestávať",
                      "neostať", "neostáva", "neostávajú", "neostane", "neostaneš", "neostanete", "neostaň", "neostanú", "neostal", "neostali", "neostávať",
                      "nezostať", "nezostáva", "nezostávajú", "nezostane", "nezostaneš", "nezostanete", "nezostaň", "nezostanú", "nezostal", "nezostali", "nezostávať"}

        číslovky.Clear()
        číslovky.AddRange(New String() {"jeden", "dva", "tri", "štyri", "päť", "šesť", "sedem", "osem", "deväť", "desať",
                                        "sto", "dvesto", "tisíc", "milión", "miliarda",
                                        "jedna", "dve", "jednom", "dvoch", "troch", "štyroch", "piatich", "šiestich", "siedmych", "ôsmych", "deviatich", "desiatich",
                                        "jednina", "jedniny", "jednín",
                                        "pol", "polka", "polovica", "polovice", "polovíc",
                                        "štvrť", "štvrtina", "štvrtiny", "štvrtín",
                                        "tretina", "tretiny", "tretín",
                                        "pätina", "pätiny", "pätín",
                                        "šestina", "šestiny", "šestín",
                                        "sedmina", "sedminy", "sedmín",
                                        "osmina", "osminy", "osmín",
                                        "devätina", "devätiny", "devätín",
                                        "jedny", "dvoje", "troje", "štvore", "pätore", "šesťtore", "sedmore", "osmore", "deväťtore", "desaťtore",
                                        "jedno", "dvojo", "trojo", "štvoro", "pätoro", "šesťtoro", "sedmoro", "osmoro", "deväťtoro", "desaťtoro",
                                        "jedmo", "dvojmo", "trojmo", "štvormo", "pätormo", "šesťtormo", "sedmormo", "osmormo", "deväťtormo", "desaťtormo"})
        ' Replaced as a whole array; unlike číslovky and násobky it is not a List, so no Clear
        ' step is involved.
        neurcitéčíslovky = New String() {"nič", "mnoho", "niekoľko", "veľa", "málo", "všetky", "žiadne", "nulové", "zopár", "pár", "nejaké", "dáke"}

        ' Clear precedes AddRange so the list does not accumulate entries across repeated language
        ' switches.
        násobky.Clear()
        násobky.AddRange(New String() {"desiat", "dsať", "násť", "sto", "stá", "stoviek", "stovák", "tisíc", "tisícov", "milión", "miliarda",
                                      "milióny", "miliardy", "miliónov", "miliárd", "tich", "ín", "ina", "iny"})

        častice = New String() {"nuž", "aspoň", "prosím", "azda", "však", "až", "ešte", "práve", "napríklad", "asi", "sotva", "len", "ostatne", "potom", "síce"}
        predpony = New String() {"naj", "ne", "vý", "vy", "na", "ná", "do", "po", "pod", "od", "o", "spolu", "nad", "pri", "v", "z", "za", "poza", "dr", "c", "pre", "s", "roz"}
        zaponypo = New String() {"ie", "io", "ov", "ní"}
        zaponyverb = New String() {"li", "la", "lo", "úc", "úci", "ol", "á", "ú", "ne"}
        zaponyprid = New String() {"ý", "í"}
        zaponypríslovky = New String() {"o", "e", "y"}
        ' Rebuilt only after all four zapony arrays above are assigned; running it earlier would
        ' copy the previous language's endings. Slovak total: 4 + 9 + 2 + 3 = 18 entries.
        prípony.Clear()
        prípony.AddRange(zaponypo)
        prípony.AddRange(zaponyverb)
        prípony.AddRange(zaponyprid)
        prípony.AddRange(zaponypríslovky)



        ' Only slovenčina and čeština assign this array; english and taliančina keep the last one
        ' set.
        recnickeot = New String() {"však", "všakže", "či"}

        ' Only slovenčina assigns this flag.
        novaverziaskdic = False
        'slovný druh
        slovesné = " slovesné "
        ' The Slovak class labels carry blanks on both sides, except príslovkydruh, which has only
        ' a leading blank.
        podstmenadruh = " podstatné mená "
        prídmenadruh = " prídavné mená "
        ostatnédruh = " ostatné "
        slovesodruh = " sloveso "
        slovesá = " slovesá "
        pomocnédruh = " pomocné "
        modálnedruh = " modálne "
        číslovkadruh = " číslovka "
        zamenodruh = " zameno "
        predložkadruh = " predložka "
        citoslovcedruh = " citoslovce "
        časticadruh = " častica "
        spojkydruh = " spojka "
        príslovkydruh = " príslovky"
        '***************************************************************
        '***************************************************************

        pridaných = " pridaných "
        čiarok = " čiarok "
        malobyť = " malo byť "
        navrhovaných = "navrhovaných "
        spolu = "spolu "
        relúsp = "relatívna úspešnosť "
        veta = ". veta"
        chýbalo = " chýbalo"
        počet = " počet "
        eštechýba = " ešte chýba"
        úspešnosť = " úspešnosť"
        znovunačítať = "znovu načítať"
        skryťslov = "Skryť slovné druhy"
        zobraziťslov = "Zobraziť slovné druhy"
        názovoprogramu = "čiarka"
        alebo = "alebo"
        jazyk = "jazyk"
        slov = "slovenčina"
        češ = "čeština"
        eng = "angličtina"
        nástroje = "nástroje"
        slovníky = "kontrola slovníkov"
        buyfullvesion = "obstarať klúč"
        odstrániťčiarky = "odstrániť čiarky"
        nadstavenia = "nadstavenia"
        ' Form1 here is the VB default form instance, so this sets the main window's title text
        ' directly.
        Form1.Text = "čiarka"
        Missingspace = "na začiatku vety chýba medzera. Vložiť medzeru? "
        always = "vkladať vždy chýbajúcu medzeru? "
        namelng = "meno"
        placelng = "miesto"
        násobok = "násobok"
        wordclass = "slovné druhy"
        exceptionlng = "výnimky"
        Ar = "Sú "   'spoločné
        An = " a "
        Nis = " slová v sérii? "
        iffy = "ak áno, program dá medzi ne čiarku"
        cut = "vystrihnúť"
        copy = "kopírovať"
        paste = "prilepiť"
        ' Must come after spojkysčiarkou and častice are both assigned above, or the combined list
        ' would hold the previous language's words.
        spojkyačastice.Clear()
        spojkyačastice.AddRange(spojkysčiarkou)
        spojkyačastice.AddRange(častice)
    End Sub

    ''' <summary>
    ''' Switches the shared tables to English. Unlike slovenčina and čeština it reads no .aff file
    ''' and does not update Form1.dsakSKDIC, so both keep the previous values. It is the only sub
    ''' that fills oppositewords, contractions, exceptions, dic_ed_ing_adjectives,
    ''' zaponypridalternate, spojkyniekekdysčiarkoupodradovacie, spojkymoreclass, otherflag and the
    ''' alter*flag arrays.
    ''' </summary>
    Sub english()

        ' These two paths get a value only in this sub; the other subs clear them.
        dicmorelasspath = path & "/DIC/EN/mclass.dic"
        dicverbsalsonounpath = path & "/DIC/EN/verbsalsonouns.dic"
        neurčitokend = "t"
        dicpodstpath = path & "/DIC/EN/en_po.dic"
        dicpridpath = path & "/DIC/EN/en_pr.dic"
        dicverbpath = path & "/DIC/EN/en_ve.dic"
        dicrestpath = path & "/DIC/EN/en_re.dic"
        dicnumepath = path & "/DIC/EN/en_nu.dic"
        dicpríslovkypath = path & "/DIC/EN/en_adv.dic"
        ' For english, dicwtpath stays in the EN folder, the same as its field initializer.
        dicwtpath = path & "/DIC/EN/wordtwins.dic"
        dicverbsalsonounpath = path & "/DIC/EN/verbsalsonouns.dic"

        '''''''eng dic
        'moja verzie
        verbfile = "/DIC/EN/verb.txt"
        ' Relative like the other dicfile values; the read below prepends path.
        dicfile = "/DIC/EN/en_GB-large.dic"
        custdic = path & "/DIC/EN/customverbsen.txt"


        citoslovciafile = "/DIC/EN/interjections.txt"

        dicprpodstmenápath = path & "/DIC/EN/pr_pom.txt"
        ' Decoded with code page 28592 instead of the UTF-8 used in slovenčina, so non-ASCII
        ' letters come through unchanged only if the file is stored in that code page.
        Form1.dic = Split(My.Computer.FileSystem.ReadAllText(path & dicfile, System.Text.Encoding.GetEncoding(28592)), vbLf)

        ' 37 pairs; "right" heads two rows and "light", "hard", "short", "thin" and "old" appear
        ' in more than one row, so a lookup by a single word can match several pairs.
        oppositewords = {{"big", "little"}, {"cheap", "expensive"}, {"clean", "dirty"}, {"deep", "shallow"}, {"easy", "difficult"}, {"far", "near"}, {"fast", "slow"}, {"fat", "thin"}, {"full", "empty"}, {"good", "bad"}, {"happy", "sad"}, {"hard", "easy"}, {"heavy", "light"}, {"here", "there"}, {"high", "low"}, {"hot", "cold"}, {"in", "out"}, {"inside", "outside"}, {"light", "dark"}, {"long", "short"}, {"many", "few"}, {"new", "old"}, {"rich", "poor"}, {"right", "left"}, {"right", "wrong"}, {"safe", "dangerous"}, {"single", "married"}, {"smooth", "rough"}, {"soft", "hard"}, {"strong", "weak"}, {"tall", "short"}, {"thick", "thin"}, {"tight", "loose"}, {"warm", "cool"}, {"wet", "dry"}, {"wide", "narrow"}, {"young", "old"}}

        ' "unless" is listed twice, which does not affect a Contains test, but the array has 28
        ' elements.
        spojkyniekekdysčiarkoupodradovacie = New String() {"after", "although", "even", "because", "before", "if", "just", "like", "once", "provided", "rather", "since", "unless", "until", "till", "than", "that", "though", "unless", "what", "when", "whenever", "where", "whereas", "wherever", "whether", "while", "why"}
        spojkyakočiarky = New String() {"also", "even", "whether", "because", "since", "when", "if"}
        exceptaiajanialeboči = New String() {"therefore", "thus", "so", "still", "also"}
        spojkysčiarkou = New String() {"for", "and", "nor", "but", "or", "yet", "so"}
        ' Ten rows; "or" is column 0 of one row and column 1 of several, so a search by either
        ' column can find more than one pair.
        spojkakombočiarka = New String(,) {{"both", "and"}, {"only", "but"}, {"not", "but"}, {"neither", "nor"}, {"whether", "or"}, {"as", "as"}, {"well", "and"}, {"or", "or"}, {"either", "or"}, {"and", "or"}}
        spojkyostatné = New String() {"as", "than", "either", "neither"}

        zamenasmedzi = New String() {"like", "identify", "like what", "what", "what-a", "what-kind", "some", "who-is", "whom", "somebody", "who", "where", "when", "how-much", "many", "how-many"}
        spojkymoreclass = New String() {"once", "yet", "though", "whenever", "when", "how", "so", "why", "now"}
        ' english assigns all keys 0 to 8; keys 6 and 8 get empty arrays, so a lookup there finds
        ' no words and does not throw.
        zamena(0) = New String() {"i", "you", "he", "she", "it", "we", "you", "they"}
        zamena(1) = New String() {"me", "him", "her", "us", "them", "your"}
        zamena(2) = New String() {"myself", "yourself", "himself", "itself", "ourself", "themself", "themselves", "ourselves", "oneselves"}
        zamena(3) = New String() {"my", "mine", "your", "yours", "his", "her", "hers", "its", "ours", "our", "theirs", "their"}
        zamena(4) = New String() {"this", "that", "these", "those", "a", "an", "the"}
        zamena(5) = New String() {"who", "whom ", "which", "what", "when", "where", "why", "how", "whence", "whether", "whose"}
        zamena(6) = New String() {}
        zamena(7) = New String() {"some", "somebody", "someone", "many", "nothing", "something", "each", "nobody", "any", "anybody", "anything", "anywhere", "everyone", "everybody", "everything", "both", "few", "fewer", "several", "none", "all", "more", "most", "either", "neither", "other", "another", "enough", "less", "little", "much", "no-one", "others", "such"}
        zamena(8) = New String() {}
        ' Nine labels, the same count the other languages use.
        kodzamen = New String() {"Subject personal", "Object personal", "Reflexive ", "Possessive", "Demonstr. or determ. ", "Interrogative", "Relative", "Indefinite,Indeterminate", "Reciprocal"}
        predpony = New String() {"in", "out", "on", "off", "of", "down", "up", "into"}
        predložkapred = New String() {"with", "without", "of", "between", "from", "to", "at", "clip", "before", "fordward", "after", "over", "against", "across", "by", "in", "out", "on", "off", "down", "up", "into"}
        ' Several negations are listed with a straight apostrophe, a typographic one and a
        ' backtick, because a token matches only the exact spelling stored here.
        modálneverbs = New String() {"be", "being", "will", "would", "would't", "wouldn’t", "wouldn`t", "can", "can't", "can’t", "can`t", "cannot", "could", "couldn't", "could’t", "could`t", "must", "must't", "mustn’t", "may", "dare", "do", "does", "doesn’t", "do't", "don’t", "don`t", "doing", "did", "did't", "didn’t", "didn`t", "need", "need't", "needn’t", "needn`t", "should", "should't", "shouldn’t", "shouldn`t", "ought", "shall"}
        ' Only english assigns contractions; the other subs leave the English array or the
        ' one-element default.
        contractions = New String() {"he'd", "he'll", "he's", "i'd", "i'll", "i'm", "i've", "let's", "it'd", "she'd", "she'll", "she's", "that's", "there's", "they'd", "they'll", "they're", "they've", "we'd", "we're", "we've", "what'll", "what're", "what's", "what've", "where's", "who'd", "who'll", "who're", "who's", "who've", "you'd", "you'll", "you're", "you've"}
        pomocnéverbs = New String() {"have", "have't", "haven’t", "haven`t",
                    "having", "has", "has't", "hasn’t", "hasn`t", "isn't", "isn`t", "isn’t", "isnt", "is", "am", "are't", "aren`t", "aren’t", "are",
                    "was't", "wasn`t", "wasn’t", "was", "were't", "weren`t", "weren’t", "were",
                    "been", "being", "began", "begun", "begin", "beginning", "started", "start", "starting", "starts", "started", "cease", "produce", "stops", "stop", "remains,", "remain", "left", "continue", "stay", "keep", "keeps", "keeped", "stoping", "ceased", "leave", "abide"}

        číslovky.Clear()
        číslovky.AddRange(New String() {"zero", "one", "two", "three", "four", "five", "six", "seven", "eight", "nine", "ten",
                                        "twenty", "thirty", "forty", "fifty", "sixty", "seventy", "eighty", "ninety",
                                        "hundred", "two hundred", "thousand", "million", "billion", "tillion",
                                        "first", "second", "third", "fourth", "fifth", "sixth", "seventh", "eighth", "ninth", "tenth",
                                        "twentieth", "ninetieth", "half", "quarter", "quarters"})
        koncovka = New String() {"y"}
        samohlásky = New String() {"’s", "`s", "s", "es"}

        ' Cleared and refilled like číslovky, so nothing from another language remains in it.
        násobky.Clear()
        násobky.AddRange(New String() {"th", "ninety", "ty", "teen", "hundred", "thousand", "million", "miliard", "millions", "billion", "double", "triple"})
        neurcitéčíslovky = New String() {"many", "low", "all", "no", "none", "zero", "some", "few"}
        častice = New String() {"well", "least", "please", "perhaps", "however", "still", "right", "example", "probably", "barely"}
        ' 17 entries, all keyed by uppercase letters.
        koddruhov.Clear()
        With koddruhov
            .Add("A", "Prefix re-")
            .Add("I", "Prefix in-")
            .Add("U", "Prefix un-")
            .Add("V", "Suffix -ive")
            .Add("N", "Suffix - ion, tion, en")
            .Add("X", "Suffix - ions, ications, ens")
            .Add("H", "Suffix - th, ieth")
            .Add("Y", "Suffix - ly")
            .Add("G", "Suffix - ning, ing")
            .Add("J", "Suffix - nings, ings")
            .Add("D", "Suffix - ed")
            .Add("T", "Suffix - est")
            .Add("R", "Suffix - er")
            .Add("Z", "Suffix - ers")
            .Add("S", "Suffix - s, es, ies")
            .Add("P", "Suffix - ness, iness")
            .Add("M", "Suffix - ’s")
        End With

        ' numeralsflag uses lowercase letters, and none of them is a key in koddruhov for english,
        ' whose keys are all uppercase.
        podstmenaflag = New String() {"M"}
        prídmenaflag = New String() {"T", "P", "F", "I"}
        verbflag = New String() {"A", "U", "E", "W"}
        numeralsflag = New String() {"p", "n", "t", "c"}
        príslovkaflag = New String() {"m"}
        násobkyflag = New String() {" "}
        otherflag = New String() {"I", "A", "U", "S"}

        ' Letters overlap between these arrays: "P" is in alterpodstmenaflag and
        ' alterprídmenaflag, and "Y" is in alterprídmenaflag and alterverbflag, so one flag can
        ' place a word in more than one class.
        alterpodstmenaflag = New String() {"X", "Z", "S", "P", "M"}
        alterprídmenaflag = New String() {"Y", "V", "N", "T", "P", "F", "I"}
        alterverbflag = New String() {"Y", "G", "D", "R", "A", "U", "E", "W"}

        ' Three runs of words (base forms, -ing forms, past forms); "look" and "make" appear in
        ' both of the first two runs.
        exceptions = New String() {"aim", "answer", "apply", "ask", "belong", "do", "decide", "get", "hope", "hunt", "introduce", "keep", "lead", "listen", "live", "look", "make", "negiotate", "provide", "pay", "reduce", "refer", "step", "run", "wait",
                   "aiming", "answering", "applying", "asking", "belonging", "doing", "deciding", "geting", "hopeing", "hunting", "introducing", "keeping", "leading", "listening", "living", "look", "make", "negiotating", "providing", "paying", "reducing", "refering", "steping", "running", "waiting",
                   "aimed", "answered", "applyed", "asked", "belonged", "did", "decided", "got", "hoped", "hunted", "introduced", "keeped", "leaded", "listed", "lived", "looked", "maked", "negiotated", "provided", "payed", "reduced", "refered", "steped", "ran", "waited"}


        ''všeobecné prípony

        zaponypo = New String() {"ings", "s", "es", "tion", "sion", "xion", "een", "ee", "ions", "ications", "ens", "er", "ers", "sm", "ism", "ies", "ist", "ity", "ty", "ry", "ship", "ment", "ness", "iness", "age", "hood", "al", "ance", "ence", "dom"}
        ' "’s" is in zaponyverb and zaponyprid, "ly" in zaponyprid and zaponypríslovky, and "er"
        ' in zaponypo and zaponyprid; the rebuild below keeps all these duplicates.
        zaponyverb = New String() {"ning", "ing", "ed", "’s", "ify", "ise", "ize", "ate"}
        zaponyprid = New String() {"ly", "’s", "'s", "ive", "er", "est", "nest", "ese", "able", "ful", "ish", "ian", "less", "ous", "y"}
        zaponypríslovky = New String() {"ly", "ward", "wards", "wise"}

        ' Assigned only here; the other subs leave it as english or the initializer set it.
        zaponypridalternate = New String() {"an", "en", "al"}
        dic_ed_ing_adjectives = New String() {"alarmed", "alarming",
                   "aggravated", "aggravating",
                   "amused", "amusing",
                   "annoyed", "annoying", "astonished", "astonishing", "astounded", "astounding",
                   "bored", "boring", "captivated", "captivating", "challenged", "challenging", "charmed", "charming",
                   "comforted", "comforting",
                   "confused", "confusing",
                   "convinced", "convincing",
                    "denting", "dented",
                   "depressed", "depressing",
                   "disappointed", "disappointing",
                   "discouraged", "discouraging",
                   "disgusted", "disgusting",
                   "distressed", "distressing",
                   "disturbed", "disturbing",
                   "embarrassed", "embarrassing",
                   "encouraged", "encouraging",
                   "entertained", "entertaining",
                   "excited", "exciting",
                   "exhausted", "exhausting",
                   "fascinated", "fascinating",
                   "frightened", "frightening",
                   "frustrated", "frustrating",
                   "fulfilled", "fulfilling",
                   "gratified", "gratifying",
                   "inspired", "inspiring",
                   "insulted", "insulting",
                   "interested", "interesting",
                   "moved", "moving",
                   "overwhelmed", "overwhelming",
                   "perplexed", "perplexing",
                   "pleased", "pleasing",
                   "relaxed", "relaxing",
                   "relieved", "relieving",
                   "satisfied", "satisfying",
                   "shocked", "shocking",
                   "sickened", "sickening",
                   "soothed", "soothing",
                   "surprised", "surprising",
                   "tempted", "tempting",
                   "terrified", "terrifying",
                   "threatened", "threatening",
                   "thrilled", "thrilling",
                   "tired", "tiring",
                   "touched", "touching",
                   "troubled", "troubling",
                   "unsettled", "unsettling",
                   "worried", "worrying"}

        ' Combined English list of 30 + 8 + 15 + 4 = 57 entries, duplicates included.
        prípony.Clear()
        prípony.AddRange(zaponypo)
        prípony.AddRange(zaponyverb)
        prípony.AddRange(zaponyprid)
        prípony.AddRange(zaponypríslovky)


        ' The English class labels have a blank on each side, except slovesá, príslovkydruh and
        ' časticadruh, which have a blank on only one side.
        slovesné = " verbal "
        pomocnédruh = " auxiliary "
        modálnedruh = " modal "
        podstmenadruh = " the nouns "
        prídmenadruh = " the adjectives "
        ostatnédruh = " other "
        slovesodruh = " verb "
        slovesá = " verbs"
        číslovkadruh = " numerals "
        zamenodruh = " pronoun "
        predložkadruh = " preposition "
        citoslovcedruh = " interjection "
        časticadruh = "particle "
        spojkydruh = " conjunctions "
        príslovkydruh = " adverbs"
        '***************************************************************
        '***************************************************************

        pridaných = "added "
        čiarok = "commas "
        malobyť = "should be "
        navrhovaných = "suggested "
        spolu = " total "
        relúsp = " relative percentage "
        veta = ". clause "

        chýbalo = " missed "
        počet = "count "
        eštechýba = " still miss "
        úspešnosť = " effectivity "
        znovunačítať = "reload dic"
        názovoprogramu = "comma "
        neurcitéčíslovkydruh = " nonspecial numerals "
        alebo = " Or "
        jazyk = "language"
        slov = "slovak"
        češ = "czech"
        eng = "english"
        nástroje = "tools"
        slovníky = "check dictionary"
        buyfullvesion = "buy full vesion"
        odstrániťčiarky = "Remove commas"
        zobraziťslov = "show word class"
        skryťslov = "hide word class"
        nadstavenia = "setup"
        ' Sets the window title text through the default Form1 instance.
        Form1.Text = "comma "
        Missingspace = "insert a space at the beginning of the sentence "
        always = "input missing space on each time? "
        namelng = "name"
        placelng = "place"
        násobok = "multiplier"
        wordclass = "word classes"
        exceptionlng = "exceptions"
        Ar = "Are "  'spoločné
        An = " And "
        Nis = " words in series? "
        iffy = "If yes, program input comma"
        cut = "cut"
        copy = "copy"
        paste = "paste"
        ' 7 + 10 = 17 entries, built after both source arrays above are assigned.
        spojkyačastice.Clear()
        spojkyačastice.AddRange(spojkysčiarkou)
        spojkyačastice.AddRange(častice)
    End Sub

    ''' <summary>
    ''' Switches to Czech. Like slovenčina it updates Form1.dsakSKDIC, but from dicfile, and it
    ''' reads cs_CZ.aff without a Try, so a missing .aff raises out of the sub after Form1.dic has
    ''' already been replaced. It does not assign numeralsflag, príslovkaflag or otherflag, which
    ''' keep their previous values.
    ''' </summary>
    Sub čeština()

        ' Blanks the two paths that only english fills.
        dicverbsalsonounpath = ""
        dicmorelasspath = ""

        ' Same ending as english; slovenčina sets "ť".
        neurčitokend = "t"

        ' All Czech paths are rebuilt from path, including dicwtpath and dicpríslovkypath in the
        ' CZ folder.
        verbfile = "/DIC/CZ/verb.txt"
        dicpodstpath = path & "/DIC/CZ/cz_po.dic"
        dicpridpath = path & "/DIC/CZ/cz_pr.dic"
        dicverbpath = path & "/DIC/CZ/cz_ve.dic"
        dicrestpath = path & "/DIC/CZ/cz_re.dic"
        dicnumepath = path & "/DIC/CZ/cz_nu.dic"
        dicpríslovkypath = path & "/DIC/CZ/cz_adv.dic"
        dicwtpath = path & "/DIC/CZ/wordtwins.dic"

        ' Full path, built with path prepended like the other language subs.
        custdic = path & "/DIC/CZ/customverbscz.txt"
        ''''''''czech dic''''''
        'moja verzie

        dicfile = "/DIC/CZ/cs_CZ.dic"
        dicprpodstmenápath = path & "/DIC/CZ/pr_pom.txt"
        ' dicfile must already hold the Czech path at this point. It is read here and in the load
        ' below, and moving its assignment lower would point both at the previous language's file.
        Form1.dsakSKDIC = My.Computer.FileSystem.GetFileInfo(path & dicfile).CreationTime
        ' Relative path, used alongside dicfile.
        citoslovciafile = "/DIC/CZ/citoslovce.txt"

        ' Uses code page 28592 like english and taliančina, not UTF-8 as slovenčina does.
        Form1.dic = Split(My.Computer.FileSystem.ReadAllText(path & dicfile, System.Text.Encoding.GetEncoding(28592)), vbLf)
        ' Split on vbCrLf, unlike the vbLf splits elsewhere; a file with LF-only line endings
        ' would come back as a single element.
        aff = Split(My.Computer.FileSystem.ReadAllText(path & "/DIC/CZ/cs_CZ.aff", System.Text.Encoding.UTF8), vbCrLf)

        spojkyostatné = New String() {""}
        spojkyakočiarky = New String() {"a", "i", "aj", "ani", "nebo", "anebo", "či"}
        exceptaiajanialeboči = New String() {"proto", "teda", "tak", "prědse", "jednak", "to", "přitom", "když"}
        spojkysčiarkou = New String() {"nebo", "že", "ale", "co", "ba", "vždyť", "nože", "když", "protože", "ačkoliv", "kým", "jen", "jenže", "jenž", "no"}


        ' Nine pair rows, each a two-word combination in columns 0 and 1.
        spojkakombočiarka = New String(,) {{"i", "i"}, {"aj", "aj"}, {"anebo", "anebo"}, {"ani", "ani"}, {"bud", "nebo"}, {"či", "nebo"}, {"či", "či"}, {"jednak", "jednak"}, {"nejen", "ale"}}


        zamenasmedzi = New String() {"se", "jaký", "jakých", "jakými", "jakým", "jaké", "jaká", "jací", "jakýsi", "který", "kterých", "kterým", "jejichž", "kterými", "které", "která", "kterou", "kdo", "jednoho", "kterým", "kterými", "kterási", "kde", "kdy", "kolikátý", "kolikátých", "kolika", "kolikáté", "kolikátá", "kolik", "srovnaní", "toho"}
        ' čeština assigns all keys 0 to 8 with word arrays, so after it runs no key is absent.
        zamena(0) = New String() {"já", "ty", "on", "on", "ono", "my", "vy", "oni", "ony", "mně", "mě", "tebe", "něho", "ní", "mně", "mi", "tobě", "němu", "jemu", "tě", "mnou", "ti", "tebou", "jím", "ní", "ho", "nás", "vás", "nich", "jimi", "námi", "vámi"}
        zamena(1) = New String() {"můj", "tvůj", "jeho", "jí", "náš", "váš", "jejich"}
        zamena(2) = New String() {"sebe", "se", "sobě", "si", "tebe", "tobě"}
        zamena(3) = New String() {"svůj", "své", "svoja", "svoji", "svým", "tvůj", "tvé", "tvá", "tvoji", "tvým", "můj", "moje", "moji", "mým", "mým"}
        zamena(4) = New String() {"ten", "ta", "to", "ti", "ty", "tento", "tato", "tuto", "tohle", "tito", "tyto", "tamty", "onen", "ony"}
        zamena(5) = New String() {"kdo", "co", "jaký", "který", "kterým", "kterými", "které", "kterou", "která", "kteří", "kterým", "kterými", "ktorúsi", "kde", "kdy", "proč", "jak", "kolikátý", "čertvíkdo", "bůhvíkdo"}
        zamena(6) = New String() {"jejichž", "jenž", "jehož", "jíž", "jemuž", "jež", "jímž", "jichž", "jimž", "jimiž", "něhož", "níž", "němuž", "nichž", "nimž", "nimiž"}
        zamena(7) = New String() {"něco", "něčeho", "něčemu", "nic", "ničeho", "ničemu", "dakto", "leccos", "kdosi", "kdekoli", "málokdo", "sotvakdo", "leckdo"}
        zamena(8) = New String() {"tentýž", "stejný", "jiný", "každý", "všichni", "nikdo", "žádný", "žádnou", "sám", "samý", "jednoho"}

        ' "ve" is listed twice; a membership test is unaffected.
        predložkapred = New String() {"mezi", "z", "ze", "v", "ve", "do", "ode", "k", "ku", "na", "nad", "pri", "pro", "pod", "před", "za", "oproti", "proti", "naproti", "ve", "kromě"}
        ' Nine labels, replacing the previous language's array.
        kodzamen = New String() {"Osobní základní", "Osobní privlastňovací", "Zvratní základní", "Zvratné privlastňovací", "Ukazovací", "Opytovací", "Vzťažná ", "Neurčitá", "Vymezovací"}


        modálneverbs = New String() {"chtít", "chtěl", "chcete", "chceme", "chtěli", "chtějí", "muset", "musel", "musíte", "musíme", "museli", "musí", "moci", "mohl", "můžete", "můžeme", "mohli", "mohou", "smět", "směl", "smíte", "smíme", "směli", "smí", "mít ", "má", "máš", "máte", "měl", "měli", "máme", "maj ", "majíce"}


        '''''Slovesá rôzne
        pomocnéverbs = New String() {"jít", "jdu", "jdeš", "jdeme", "jdou", "jdete", "půjdu", "půjdeš", "půjdeme", "půjdou", "půjdete", "být", "je", "jsou", "jsme", "bude", "budu", "budeme", "budete", "budou", "začít", "začíná", "začne", "začneš", "začnete", "začni", "začnou", "začal", "začínajíc", "začnuvší", "začínat", "přestat", "přestává", "přestane", "přestaneš", "přestanete", "přestaň", "přestanou", "přestal", "přestávat", "zůstat", "zůstává", "zůstane", "zůstaneš", "zůstanete", "zůstaň", "zůstanou", "zůstal", "zůstávat", "nejít", "nejdu", "nejdeš", "nejdeme", "nejdou", "nejdete", "nepůjdu", "nepůjdeš", "nepůjdeme", "nepůjdou", "nepůjdete", "nebýt", "nebu", "nebudu", "nebudeme", "nebudete", "nebudou", "nezačít", "nezačíná", "nezačne", "nezačni", "nezačnou", "nezačal", "nezačnúc", "nezačnuvší", "nezačínat", "nepřestat", "nepřeměňuje", "nepřestane", "nepřestaneš", "nepřestanete", "nepřestávej", "nepřestanou", "nepřestal", "nepřestávat", "nezůstat", "nezbývá", "nezbude", "nezůstaneš", "nezůstanete", "nezůstávej", "nezůstanou", "nezbyl", "nezbývá", "nezůstat", "nezbývá", "nezbude", "nezůstaneš", "nezůstanete", "nezůstaň", "nezůstanou", "nezůstal", "nezůstávat"}


        číslovky.Clear()
        číslovky.AddRange(New String() {"jedna", "dvě", "tři", "čtyři", "pět", "šest", "sedm", "osm", "devět", "deset",
                                        "sto", "dva", "tisíc", "milión", "miliarda",
                                        "jedna", "dvě",
                                        "jednina", "jedniny", "jednin",
                                        "půl", "půlka", "polovina", "poloviny", "polovin",
                                        "čtvrtina", "čtvrt", "čtvrti", "čtvrtí",
                                        "třetina", "třetiny", "třetin",
                                        "pětina", "pětiny", "pětin",
                                        "šestina", "šestiny", "šestin",
                                        "sedmina", "sedminy", "sedmin",
                                        "osmina", "osminy", "osmin",
                                        "devítinám", "devítinám", "devítinám",
                                         "jedny", "dvoje", "troje", "čtvery", "patero", "šestero", "Sedmero", "osmore", "deväťtore", "desaťtore",
                                        "jedno", "dvoje", "troje", "čtvery", "patero", "šesťtoro", "sedmero", "osmoro", "deväťtoro", "desaťtoro",
                                        "jedmo ", "dvojmo", "trojmo"})
        ' Cleared first so only Czech entries remain after AddRange.
        násobky.Clear()
        násobky.AddRange(New String() {"desát", "dset", "násť", "sto", "sta", "set", "stovek", "tisíc", "tisíců", "milión", "miliarda",
                                        "milióny", "miliónů", "miliardy", "miliónov", "miliárd", "ín", "ina", "tich"})
        častice = New String() {"nuže", "aspoň", "prosím", "snad", "však", "až", "ještě", "právě", "například", "asi", "sotva", "jen", "ostatně", "potom", "sice"}
        ' Both cases are listed explicitly, so "K" and "k" each match without case folding;
        ' koddruhov has entries only for the uppercase letters.
        podstmenaflag = New String() {"K", "P", "Z", "U", "D", "M", "S", "V", "C", "H", "L", "Q", "k", "p", "z", "u", "d", "m", "s", "v", "c", "h", "l", "q"}
        prídmenaflag = New String() {"Y", "F", "E", "W", "y", "f", "e", "w"}
        verbflag = New String() {"A", "B", "T", "J", "a", "b", "t", "j"}
        násobkyflag = New String() {""}

        ' 25 entries, all with uppercase keys, added after Clear so a repeated call does not throw
        ' on duplicate keys.
        koddruhov.Clear()
        With koddruhov
            .Add("P", "pán (i typ Bidlo), předseda")
            .Add("Z", "žena, nůše, píseň i Roudnice")
            .Add("U", "muž, soudce")
            .Add("K", "kuře, kost")
            .Add("D", " koncovka -é (1. a 5. pád mn. čísla - občan, obyvatel, husita, žid)")
            .Add("M", "město, moře, akvárium")
            .Add("S", "stroj, stavení,")
            .Add("V", "koncovka -ové")
            .Add("H", "hrad")
            .Add("O", " koncovky -a, -o, -i, -y (-u pro slova nekončící -l); pouze -o pto slova končící -ý (příslovce z přídavných jmen)")
            .Add("L", "ostrov, les ")
            .Add("Q", "2. pád množného čísla bez koncovky u vzorů žena a město")
            .Add("Y", "přídavná jména")
            .Add("I", "koncovka -i")
            .Add("F", "předpony jedna-, dvaa-, třia-")
            .Add("C", "pomnožná slova na -ce")
            .Add("X", "přechodníky (ze základního tvaru přechodníku, některé minulé i")
            .Add("E", "předpona nej-")
            .Add("W", "předpony ne-, nej-, nejne-")
            .Add("T", "trpný rod z infinitivu")
            .Add("R", "příslovce")
            .Add("N", "předpona ne-")
            .Add("J", "slovesa vzor dělat (volat), sázet a tnout (min. čas -nul)")
            .Add("A", "slovesa kromě vzoru dělat, sázet, tnout a krýt")
            .Add("B", "slovesa v 1. nebo 3. osobě čísla jednotného, + infinitiv vzoru krýt (-ji/ješ)")
        End With
        koncovka = New String() {"í", "ý"}
        ' Only five entries here, against twelve in slovenčina.
        samohlásky = New String() {"a", "i", "u", "e", "y"}
        koncovkyprídavnýchpodstatnýchmien = New String() {"ot", "ní", "ost"}
        koncovkyseries = New String() {"k", "ků", "ky", "em"}
        neurcitéčíslovky = New String() {"několika", "několik", "hodně", "málo", "všechny", "žádné", "nulové", "pár", "nějaký", "nic"}
        predpony = New String() {"vy", "na", "do", "po", "nad", "z", "za", "poza", "dr", "c", "pre", "s", "nade", "o", "ob", "obe", "od", "ode", "pod", "pode", "popo", "pou", "poz", "pro", "pře", "před", "přede", "při", "roz", "roze", "s", "se", "sou", "spo", "spolu", "u", "v", "ve", "vy", "vz", "z", "za", "ze"}
        zaponypo = New String() {"a", "o", "u", "e"}
        zaponyverb = New String() {"lil", "lal", "lol", "cí", "oucí", "á", "ne"}
        zaponyprid = New String() {"ý", "í"}
        zaponypríslovky = New String() {"o", "e", "y"}
        ' Two entries; english and taliančina do not change this array.
        recnickeot = New String() {"však", "viďte"}

        ' Czech total: 4 + 7 + 2 + 3 = 16 entries.
        prípony.Clear()
        prípony.AddRange(zaponypo)
        prípony.AddRange(zaponyverb)
        prípony.AddRange(zaponyprid)
        prípony.AddRange(zaponypríslovky)
        ' znovunačítať is set twice in this sub, and alebo also twice; only the later values
        ' ("znovu načíst", "nebo ") remain.
        znovunačítať = "znova načíst slovníky?"
        alebo = " nebo "
        'slovný druh
        skryťslov = "Skrýt slovní druhy"
        zobraziťslov = "Zobrazit slovní druhy"
        ' Czech labels mostly carry only a trailing blank, unlike the Slovak ones.
        podstmenadruh = "podstatná jména "
        prídmenadruh = "přídavná jména "
        ostatnédruh = "ostatní "
        slovesodruh = "sloveso "
        slovesá = "slovesa "
        pomocnédruh = "pomocné "
        modálnedruh = "modální "
        číslovkadruh = "číslovka "
        zamenodruh = "záměna "
        predložkadruh = "předložka "
        citoslovcedruh = "citoslovce "
        časticadruh = "částicí "
        spojkydruh = "spojka "
        príslovkydruh = " příslovky"
        '''***********************************************************

        pridaných = "přidaných "
        čiarok = "čárek "
        malobyť = "mělo být "
        navrhovaných = "navržených "
        spolu = "celkem "
        relúsp = "relativní úspěšnost "
        veta = ". Věta"
        chýbalo = "chybělo "
        počet = "počet "
        eštechýba = "ještě chybí "
        úspešnosť = "úspěšnost "
        znovunačítať = "znovu načíst"
        '''''''' 
        názovoprogramu = "čárka "
        alebo = "nebo "
        jazyk = "jezyk"
        slov = "slovenčina"
        češ = "čeština"
        eng = "anglicky"
        nástroje = "nástroje"
        slovníky = "kontrola slovníků"
        buyfullvesion = "kup plnou verzi"
        odstrániťčiarky = "odstranit čárky"
        nadstavenia = "nastavení"
        ' Sets the window title text for Czech.
        Form1.Text = "čárka "
        Missingspace = "na začátku vety chybí mezera. Vložit mezeru? "
        always = "vždy vkládat chýbějíci mezeru? "
        násobok = "násobek"
        wordclass = "slovní druhy"
        exceptionlng = "výjimky"
        Ar = "Jsou "   'spoločné
        An = " a "
        Nis = " slová v sérii? "
        iffy = "když ano, program dá mezi ne čárku"
        namelng = "meno"
        placelng = "miesto"
        cut = "vystrihnout"
        copy = "kopírovat"
        paste = "přilepit"

        ' 15 + 15 = 30 entries; "jen" is in both source arrays, so it appears twice in the list.
        spojkyačastice.Clear()
        spojkyačastice.AddRange(spojkysčiarkou)
        spojkyačastice.AddRange(častice)
        '''''''' 
    End Sub

    ''' <summary>
    ''' Switches to Italian but assigns fewer fields than the other subs. It leaves aff, koddruhov,
    ''' prípony and the zapony arrays, dicpríslovkypath, dicprpodstmenápath, Form1.dsakSKDIC and
    ''' neurčitokend as the previous language set them. The same holds for príslovkaflag,
    ''' spojkyostatné, cut, copy, paste, namelng and placelng.
    ''' </summary>
    Sub taliančina()

        ' Blanks the two paths that only english fills.
        dicverbsalsonounpath = ""
        dicmorelasspath = ""
        '''''' italian language ''''''''''''
        'italian dic
        'open office
        dicpodstpath = path & "/DIC/IT/it_po.dic"
        ' Only these dictionary paths move to the IT folder; dicpríslovkypath and
        ' dicprpodstmenápath are not reassigned.
        dicpridpath = path & "/DIC/IT/it_pr.dic"
        dicverbpath = path & "/DIC/IT/it_ve.dic"
        dicrestpath = path & "/DIC/IT/it_re.dic"
        dicnumepath = path & "/DIC/IT/it_nu.dic"

        dicwtpath = path & "/DIC/IT/wordtwins.dic"

        '''tabulka dic
        verbfile = "/DIC/IT/verb.txt"

        dicfile = "/DIC/IT/it_it-large.dic"
        ' With two String operands, + concatenates just as & does in the other subs.
        custdic = path + "/DIC/IT/customverbsit.txt"
        citoslovciafile = "/DIC/IT/interjections.txt"
        ' Code page 28592, as in english and čeština.
        Form1.dic = Split(My.Computer.FileSystem.ReadAllText(path & dicfile, System.Text.Encoding.GetEncoding(28592)), vbLf)

        spojkyakočiarky = New String() {"che", "perché"}
        exceptaiajanialeboči = New String() {""}
        spojkysčiarkou = New String() {"il", ""}
        ' Three pair rows, so GetLength(0) = 3 here.
        spojkakombočiarka = New String(,) {{"o", "o"}, {"sia", "sia"}, {"né", "né"}}
        zamenasmedzi = New String() {"Like", "identify", "Like what", "what", "What a", "what kind", "some", "who Is", "whom", "somebody", "who", "where", "when", "how much", "many", "how many"}
        ' The Italian entries carry a slash and a number after the word, so an equality test with
        ' a bare word such as "io" does not match "io/0".
        zamena(0) = New String() {"io/0", "tu/0", "lui/0", "lei/0", "esso/0", "essa/0", "essi/0", "esse/0", "egli/0", "ella/0", "noi/0", "voi/0", "loro/0"}
        zamena(1) = New String() {"lo/1", "la/1", "li/1", "le/1"}
        zamena(2) = New String() {"mi/2", "ti/2", "si/2", "ci/2", "vi/2"}
        zamena(3) = New String() {"mio/3", "miei/3", "mia/3", "mie/3",
                                  "tuo/3", "tuoi/3", "tua/3", "tue/3",
                                  "suo/3", "suoi/3", "sua/3", "sue/3",
                                  "nostro/3", "nostri/3", "nostra/3", "nostre/3",
                                  "vostro/3", "vostri/3", "vostra/3", "vostre/3",
                                  "loro/3"}
        zamena(4) = New String() {"un/4", "delle/4", "dei/4", "degli/4", "il/4", "i`/4", "lo/4", "la/4", "le/4", "i/4", "gli/4"}
        zamena(5) = New String() {"che/6", "cui/6 ", "chi/6", "equale/6"}
        ' Keys 6 to 8 get empty arrays, so lookups there find nothing but do not throw.
        zamena(6) = New String() {}
        zamena(7) = New String() {}
        zamena(8) = New String() {}
        ' Nine labels, matching the count used by the other languages.
        kodzamen = New String() {"Pronomi personali", " Object personali dirreti", " Pronomi Riflesivi Or dirreti ", " Possessivi ", " Demonstrative Or DETERMINATIVO ", " Indeterminate", "  Relativi  ", "  Interrogative ", "  Reciprocal "}
        ' "nei" is listed twice; Contains is unaffected.
        predložkapred = New String() {"ad", "per", "fa", "tra", "fra",
                                     "di", "del", "dello", "della", "dei", "degli", "delle", "dell`",
                                     "a", "al", "allo", "alla", "ai", "agli", "alle", "alli`",
                                     "da", "dal", "dallo", "dalla", "dai", "dagli", "dalle", "dall`",
                                     "in", "nel", "nello", "nella", "nei", "negli", "nelle", "nei",
                                      "su", "sul", "sullo", "sulla", "sui", "sugli", "sulle", "sull"}
        modálneverbs = New String() {"be", "being", "will", "would", "wouldn't", "wouldn`t", "have", "haven’t", "haven`t", "having", "has", "hasn’t", "hasn`t", "can", "can’t", "can`t", "cannot", "must", "mustn’t", "may", "dare", "do", "don’t", "don`t", "doing", "did", "didn’t", "didn`t", "need", "needn’t", "needn`t", "ought", "shall", "should", "shouldn’t", "shouldn`t"}
        pomocnéverbs = New String() {"isn`t", "it`s", "isn’t", "it’s", "isnt", "its", "is", "am", "are", "was", "were", "been", "aren’t",
                "began", "begun", "begin", "beginning", "started", "start", "starting",
                "starts", "started", "cease", "produce", "stops", "stop", "rebuilt", "remains,",
                "remain", "left", "continue", "stay", "keep", "stoping", "ceased", "keeps", "leave", "abide", "left"}
        číslovky.Clear()
        číslovky.AddRange(New String() {"un", "uno", "due", "tre", "quattro", "cinque", "sei", "sette", "otto", "nove", "dieci", "venti", "trenta", "quaranta", "cinquanta", "sessanta", "ottanta", "settanta", "cento ", "mille", "milione", "milioni", "miliardo", "miliardi", "primo", "secondo", "terzo", "quarto", "quinto", "sesto", "settimo", "ottavo", "nono", "decimo"})
        koncovka = New String() {"co", "go", "o", "i", "a", "e"}
        samohlásky = New String() {"che", "i", "o", "a", "e", "tá", "tú"}
        ' Cleared first, so no entries from an earlier language remain.
        násobky.Clear()
        násobky.AddRange(New String() {"cesimo", "ninety", "anta", "dici", "cento", "mille", "milione", "milioni", "miliardo", "miliardi"})

        neurcitéčíslovky = New String() {"many", "low", "all", "no", "none", "zero", "some", "few"}
        častice = New String() {"c`é", "ci", "ce", "ne"}

        ' These four flag arrays are replaced; násobkyflag, otherflag and the alter*flag arrays
        ' keep their previous values.
        podstmenaflag = New String() {"M"}
        prídmenaflag = New String() {"T", "P", "F"}
        verbflag = New String() {"N", "V", "E", "W"}
        numeralsflag = New String() {"p", "n", "t", "c"}
        predpony = New String() {"in", "out", "on", "off", "down", "up"}

        ' Most of these labels are English text; only some of them are Italian.
        slovesné = " verbal "
        pomocnédruh = " auxiliary "
        modálnedruh = " modal "
        podstmenadruh = " sostantivi "
        prídmenadruh = " aggettivi "
        ostatnédruh = " other "
        slovesodruh = " verb "
        slovesá = " verbi"
        '***************************************************************
        '***************************************************************

        číslovkadruh = " numerals "
        zamenodruh = " pronoun "
        predložkadruh = " preposition "
        citoslovcedruh = " interjection "
        časticadruh = "particella "
        spojkydruh = " conjunctions "
        príslovkydruh = " adverbs"
        '***************************************************************
        '***************************************************************

        pridaných = "added "
        čiarok = "commas"
        malobyť = "should be "
        navrhovaných = "suggested "
        spolu = " sum "
        relúsp = " relative percentage "
        veta = ". clause "
        chýbalo = " missed "
        počet = "count "
        eštechýba = " still miss "
        úspešnosť = " effectivity "
        znovunačítať = "reload dic"
        názovoprogramu = "commas "
        neurcitéčíslovkydruh = " nonspecial numerals "
        alebo = " or "
        jazyk = "language"
        slov = "slovak"
        češ = "czech"
        eng = "english"
        nástroje = "tools"
        slovníky = "check dictionary"
        buyfullvesion = "buy full vesion"
        odstrániťčiarky = "Remove commas"
        zobraziťslov = "show word class"
        skryťslov = "hide word class"
        nadstavenia = "setup"

        ' Sets the window title text for Italian.
        Form1.Text = "comma"
        Missingspace = "Sulla clausola di partenza manca lo spazio. Spazio di ingresso?"
        always = "input mancante spazio ogni volta?"
        ' ger is assigned only in this sub; the others leave the initializer text or the Italian
        ' value.
        exceptionlng = "exceptione"
        ger = "gerundio"
        ' 2 + 4 = 6 entries, built after both source arrays above are assigned.
        spojkyačastice.Clear()
        spojkyačastice.AddRange(spojkysčiarkou)
        spojkyačastice.AddRange(častice)

    End Sub


    ''''''''''''''''''''''''''''''''''''''''''


End Module
