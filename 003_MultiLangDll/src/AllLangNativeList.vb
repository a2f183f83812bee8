Partial Friend Class AllLangNativeList
    ''' <summary>
    ''' Maps an interface language code to a table whose keys are the English language names and
    ''' whose values are those names written in that interface language. There are 101 recognised
    ''' codes, and each table built here has 101 entries, one per code. Adding a language therefore
    ''' means adding a branch below, a new list method, and a new key in every existing list. The
    ''' class is Friend, so only code in this assembly can call this method, even though the method
    ''' itself is Public.
    ''' </summary>
    Public Shared Function GetShowName_NativeName(Lang As String) As Dictionary(Of String, String)

        Dim Languages As New Dictionary(Of String, Dictionary(Of String, String))

        ' Codes are compared as whole strings, so a region-tagged code such as "pt-BR" matches no
        ' branch and gets the empty table. A Nothing argument compares as an empty string in
        ' Visual Basic, so it also reaches the empty table instead of throwing. Each code appears
        ' in only one branch, so the branch order does not change the result. It only sets how
        ' many comparisons run, up to 101 for "zza" or for an unknown code.
        If Lang = "af" Then
            ' Under Option Compare Binary, the Visual Basic default, the test is also
            ' case-sensitive, so "EN" or "ZH-HANT" falls through to the empty table. Nothing is
            ' cached between calls, and every hit runs the list method's Add calls again. A caller
            ' that looks names up many times may keep the returned table instead of calling this
            ' again.
            Return GetNativeList_af()
        ElseIf Lang = "ar" Then
            ' The first 69 tests, "af" through "zu", run in alphabetical order. The codes after
            ' "zu" are appended in no alphabetical order, so a code cannot be found by assuming a
            ' sorted chain.
            Return GetNativeList_ar()
        ElseIf Lang = "az" Then
            Return GetNativeList_az()
        ElseIf Lang = "bg" Then
            Return GetNativeList_bg()
        ElseIf Lang = "bn" Then
            Return GetNativeList_bn()
        ElseIf Lang = "ca" Then
            Return GetNativeList_ca()
        ElseIf Lang = "cs" Then
            Return GetNativeList_cs()
        ElseIf Lang = "cy" Then
            Return GetNativeList_cy()
        ElseIf Lang = "da" Then
            Return GetNativeList_da()
        ElseIf Lang = "de" Then
            Return GetNativeList_de()
        ElseIf Lang = "en" Then
            ' English gets no special handling. Its table is found like any other, after ten
            ' failed comparisons.
            Return GetNativeList_en()
        ElseIf Lang = "es" Then
            Return GetNativeList_es()
        ElseIf Lang = "et" Then
            Return GetNativeList_et()
        ElseIf Lang = "eu" Then
            Return GetNativeList_eu()
        ElseIf Lang = "fa" Then
            Return GetNativeList_fa()
        ElseIf Lang = "fi" Then
            Return GetNativeList_fi()
        ElseIf Lang = "fil" Then
            ' "fil" and "tl" are separate codes with separate list methods. Every list holds both
            ' "Filipino" (17th key) and "Tagalog" (88th key) as distinct entries.
            Return GetNativeList_fil()
        ElseIf Lang = "fr" Then
            Return GetNativeList_fr()
        ElseIf Lang = "ga" Then
            Return GetNativeList_ga()
        ElseIf Lang = "gl" Then
            Return GetNativeList_gl()
        ElseIf Lang = "gu" Then
            Return GetNativeList_gu()
        ElseIf Lang = "he" Then
            Return GetNativeList_he()
        ElseIf Lang = "hi" Then
            Return GetNativeList_hi()
        ElseIf Lang = "hr" Then
            Return GetNativeList_hr()
        ElseIf Lang = "hu" Then
            Return GetNativeList_hu()
        ElseIf Lang = "hy" Then
            Return GetNativeList_hy()
        ElseIf Lang = "id" Then
            Return GetNativeList_id()
        ElseIf Lang = "is" Then
            Return GetNativeList_is()
        ElseIf Lang = "it" Then
            Return GetNativeList_it()
        ElseIf Lang = "ja" Then
            Return GetNativeList_ja()
        ElseIf Lang = "ka" Then
            Return GetNativeList_ka()
        ElseIf Lang = "kk" Then
            Return GetNativeList_kk()
        ElseIf Lang = "km" Then
            Return GetNativeList_km()
        ElseIf Lang = "kn" Then
            Return GetNativeList_kn()
        ElseIf Lang = "ko" Then
            Return GetNativeList_ko()
        ElseIf Lang = "lo" Then
            Return GetNativeList_lo()
        ElseIf Lang = "lt" Then
            Return GetNativeList_lt()
        ElseIf Lang = "lv" Then
            Return GetNativeList_lv()
        ElseIf Lang = "mi" Then
            Return GetNativeList_mi()
        ElseIf Lang = "mk" Then
            Return GetNativeList_mk()
        ElseIf Lang = "mr" Then
            Return GetNativeList_mr()
        ElseIf Lang = "ms" Then
            Return GetNativeList_ms()
        ElseIf Lang = "mt" Then
            Return GetNativeList_mt()
        ElseIf Lang = "my" Then
            Return GetNativeList_my()
        ElseIf Lang = "ne" Then
            Return GetNativeList_ne()
        ElseIf Lang = "nl" Then
            Return GetNativeList_nl()
        ElseIf Lang = "no" Then
            Return GetNativeList_no()
        ElseIf Lang = "pa" Then
            Return GetNativeList_pa()
        ElseIf Lang = "pl" Then
            Return GetNativeList_pl()
        ElseIf Lang = "ps" Then
            Return GetNativeList_ps()
        ElseIf Lang = "pt" Then
            Return GetNativeList_pt()
        ElseIf Lang = "ro" Then
            Return GetNativeList_ro()
        ElseIf Lang = "ru" Then
            Return GetNativeList_ru()
        ElseIf Lang = "sk" Then
            Return GetNativeList_sk()
        ElseIf Lang = "sl" Then
            Return GetNativeList_sl()
        ElseIf Lang = "so" Then
            Return GetNativeList_so()
        ElseIf Lang = "sq" Then
            Return GetNativeList_sq()
        ElseIf Lang = "sv" Then
            Return GetNativeList_sv()
        ElseIf Lang = "ta" Then
            Return GetNativeList_ta()
        ElseIf Lang = "te" Then
            Return GetNativeList_te()
        ElseIf Lang = "th" Then
            Return GetNativeList_th()
        ElseIf Lang = "tk" Then
            Return GetNativeList_tk()
        ElseIf Lang = "tr" Then
            Return GetNativeList_tr()
        ElseIf Lang = "tt" Then
            Return GetNativeList_tt()
        ElseIf Lang = "ur" Then
            Return GetNativeList_ur()
        ElseIf Lang = "vi" Then
            Return GetNativeList_vi()
        ElseIf Lang = "zh" Then
            ' Because codes are compared whole, "zh" never captures "zh-Hant" even though it is
            ' tested first. "zh" is the 67th code, and its key, "Chinese", is the 67th key added
            ' in each list shown.
            Return GetNativeList_zh()
        ElseIf Lang = "zh-Hant" Then
            ' The code string keeps its hyphen and the mixed case of "Hant". The method name uses
            ' an underscore because a hyphen cannot appear in a Visual Basic identifier. Its key
            ' in every list shown is the two-word "Traditional Chinese", added 68th.
            Return GetNativeList_zh_Hant()
        ElseIf Lang = "zu" Then
            ' This is the 69th code, and the alphabetical run of tests ends here.
            Return GetNativeList_zu()
        ElseIf Lang = "ak" Then
            ' The 32 codes from "ak" onward match, in the same order, the keys added after "Zulu"
            ' in each list shown. Adding a new code at the end of this chain, and its key last in
            ' every list, keeps the branch order and the key order aligned.
            Return GetNativeList_ak()
        ElseIf Lang = "byn" Then
            Return GetNativeList_byn()
        ElseIf Lang = "fy" Then
            Return GetNativeList_fy()
        ElseIf Lang = "gv" Then
            Return GetNativeList_gv()
        ElseIf Lang = "ia" Then
            Return GetNativeList_ia()
        ElseIf Lang = "kab" Then
            Return GetNativeList_kab()
        ElseIf Lang = "ku" Then
            Return GetNativeList_ku()
        ElseIf Lang = "kw" Then
            Return GetNativeList_kw()
        ElseIf Lang = "ky" Then
            Return GetNativeList_ky()
        ElseIf Lang = "lg" Then
            Return GetNativeList_lg()
        ElseIf Lang = "mfe" Then
            Return GetNativeList_mfe()
        ElseIf Lang = "mg" Then
            Return GetNativeList_mg()
        ElseIf Lang = "oc" Then
            Return GetNativeList_oc()
        ElseIf Lang = "pap" Then
            Return GetNativeList_pap()
        ElseIf Lang = "rn" Then
            Return GetNativeList_rn()
        ElseIf Lang = "sn" Then
            Return GetNativeList_sn()
        ElseIf Lang = "to" Then
            Return GetNativeList_to()
        ElseIf Lang = "ts" Then
            Return GetNativeList_ts()
        ElseIf Lang = "tl" Then
            Return GetNativeList_tl()
        ElseIf Lang = "bho" Then
            Return GetNativeList_bho()
        ElseIf Lang = "am" Then
            Return GetNativeList_am()
        ElseIf Lang = "su" Then
            Return GetNativeList_su()
        ElseIf Lang = "ber" Then
            Return GetNativeList_ber()
        ElseIf Lang = "mai" Then
            Return GetNativeList_mai()
        ElseIf Lang = "ht" Then
            Return GetNativeList_ht()
        ElseIf Lang = "ilo" Then
            Return GetNativeList_ilo()
        ElseIf Lang = "hil" Then
            Return GetNativeList_hil()
        ElseIf Lang = "kg" Then
            Return GetNativeList_kg()
        ElseIf Lang = "war" Then
            Return GetNativeList_war()
        ElseIf Lang = "ace" Then
            ' In the "ace" list below, the key for this code's own language, "Achinese", is added
            ' 99th, the same place this branch holds in the chain.
            Return GetNativeList_ace()
        ElseIf Lang = "umb" Then
            Return GetNativeList_umb()
        ElseIf Lang = "zza" Then
            ' This is the 101st and last code. Its key, "Zaza", is the last one added in each list
            ' shown below.
            Return GetNativeList_zza()
        Else
            ' An unknown code gets a new empty dictionary rather than Nothing, so callers can
            ' enumerate it or test Count without a null check. Count = 0 marks an unknown code,
            ' while each of the three lists shown below gives Count = 101. TryGetValue on the
            ' empty table simply returns False.
            Return New Dictionary(Of String, String)
        End If

    End Function

    ''' <summary>
    ''' Keys are the same English names, in the same order, as in the other lists. Only the values
    ''' differ.
    ''' </summary>
    Private Shared Function GetNativeList_ace() As Dictionary(Of String, String)

        ' Each call builds a new dictionary. A caller that adds, removes or edits entries changes
        ' only its own copy, and later calls return the full list again.
        Dim Languages As New Dictionary(Of String, String)

        ' Dictionary.Add throws ArgumentException when a key is already present. A repeated
        ' English name in any list would make every request for that code fail, not just that one
        ' entry. Values may repeat freely.
        Languages.Add("Afrikaans", "Afrikaans")
        ' Keys are added in the same order as the codes are tested in GetShowName_NativeName.
        ' "Arabic" is second because "ar" is the second branch, and so on through "Zaza" with
        ' "zza" at 101.
        Languages.Add("Arabic", "Arah")
        Languages.Add("Azerbaijani", "Azerbai")
        Languages.Add("Bulgarian", "Bulgarian")
        Languages.Add("Bengali", "Bengale")
        Languages.Add("Catalan", "Katalans")
        Languages.Add("Czech", "Cek")
        Languages.Add("Welsh", "Welshe")
        Languages.Add("Danish", "Danih")
        Languages.Add("German", "Alemani")
        Languages.Add("English", "Inglese")
        Languages.Add("Spanish", "Spaniah")
        Languages.Add("Estonian", "Estonia")
        Languages.Add("Basque", "Bask")
        Languages.Add("Persian", "Persa")
        Languages.Add("Finnish", "Finnih")
        Languages.Add("Filipino", "Filipino")
        Languages.Add("French", "Fransie")
        Languages.Add("Irish", "Baheun")
        Languages.Add("Galician", "Galisin")
        Languages.Add("Gujarati", "Gujarati")
        Languages.Add("Hebrew", "Hebreu")
        Languages.Add("Hindi", "Hindin")
        Languages.Add("Croatian", "Croate")
        Languages.Add("Hungarian", "Hungarian")
        Languages.Add("Armenian", "Armenian")
        Languages.Add("Indonesian", "Indonesian")
        Languages.Add("Icelandic", "Ilanda")
        Languages.Add("Italian", "Italiana")
        Languages.Add("Japanese", "Japani")
        Languages.Add("Georgian", "Georgian")
        Languages.Add("Kazakh", "Baha Kazakh")
        Languages.Add("Khmer", "Khmere")
        Languages.Add("Kannada", "Kannada")
        Languages.Add("Korean", "Korean")
        Languages.Add("Lao", "Bahi Lao")
        Languages.Add("Lithuanian", "Lituanin")
        Languages.Add("Latvian", "Latvian")
        Languages.Add("Maori", "Pebaho Maori")
        Languages.Add("Macedonian", "Macedonian")
        Languages.Add("Marathi", "Marati")
        Languages.Add("Malay", "Malay")
        Languages.Add("Maltese", "Maltee")
        Languages.Add("Burmese", "Burmese")
        Languages.Add("Nepali", "Nepali")
        Languages.Add("Dutch", "Dutch")
        Languages.Add("Norwegian", "Norwegi")
        Languages.Add("Punjabi", "Punjabe")
        Languages.Add("Polish", "Polish")
        Languages.Add("Pashto", "Pashto")
        Languages.Add("Portuguese", "Portuges")
        Languages.Add("Romanian", "Rumani")
        Languages.Add("Russian", "Russian")
        Languages.Add("Slovak", "Bahi Sloak")
        Languages.Add("Slovenian", "Slovenian")
        Languages.Add("Somali", "Baha Somal")
        Languages.Add("Albanian", "Albanian")
        Languages.Add("Swedish", "Swedeh")
        Languages.Add("Tamil", "Tamil")
        Languages.Add("Telugu", "Teluu")
        Languages.Add("Thai", "Bahi Thai")
        Languages.Add("Turkmen", "Terk")
        Languages.Add("Turkish", "Turkeh")
        Languages.Add("Tatar", "Tatar bahsa")
        Languages.Add("Urdu", "Urdu")
        Languages.Add("Vietnamese", "Vietnameses")
        Languages.Add("Chinese", "Chinee")
        ' A key may contain a space, and "Traditional Chinese" is one key. A lookup must pass the
        ' full two-word string, and code that splits names on spaces would not find it.
        Languages.Add("Traditional Chinese", "Traditional")
        Languages.Add("Zulu", "Beek Zulu")
        ' Keys from "Akan" through "Zaza" follow the appended codes "ak" through "zza", in the
        ' same order as the later branches.
        Languages.Add("Akan", "Baha Akan")
        Languages.Add("Blin", "Berin")
        Languages.Add("Western Frisian", "West Friss")
        Languages.Add("Manx", "Manx")
        Languages.Add("Interlingua", "Bahsa")
        Languages.Add("Kabyle", "Kablee")
        Languages.Add("Kurdish", "Kurdh")
        Languages.Add("Cornish", "Kornh")
        Languages.Add("Kyrgyz", "Kegeri")
        Languages.Add("Ganda", "Luganda")
        Languages.Add("Morisyen", "Mauritian Creole")
        Languages.Add("Malagasy", "Malagasy")
        Languages.Add("Occitan", "Occitan")
        Languages.Add("Papiamento", "Papement")
        Languages.Add("Kirundi", "Karen bahsa")
        Languages.Add("Shona", "Pebaho Shona")
        Languages.Add("Tongan", "Tongan")
        Languages.Add("Tsonga", "Tsonga")
        Languages.Add("Tagalog", "Tagalog")
        Languages.Add("Bhojpuri", "Bhojpuri")
        Languages.Add("Amharic", "Amharik")
        Languages.Add("Sundanese", "Sundanes")
        Languages.Add("Berber", "Berberi")
        Languages.Add("Maithili", "Pebaho Maiti")
        ' "Haitian Creole" and "Western Frisian" are also multi-word keys, and their exact spacing
        ' and capitals are part of the key.
        Languages.Add("Haitian Creole", "Haiti Creole")
        Languages.Add("Iloko", "Pebaho Ilokano")
        Languages.Add("Hiligaynon", "Bahian")
        Languages.Add("Kongo", "Kogo")
        Languages.Add("Waray", "Vare bahsa")
        ' This entry is for the list's own interface language. Like every other entry, it is found
        ' by its English key, not by the code "ace".
        Languages.Add("Achinese", "Ace")
        Languages.Add("Umbundu", "Pebaho Mbundu")
        ' The 101st key closes the list, so the entry count equals the number of code branches and
        ' every name a known code can select has a value here.
        Languages.Add("Zaza", "Zazaki")

        ' The dictionary uses the default ordinal, case-sensitive comparer, so lookups must use
        ' the English names exactly as written here, for example "Traditional Chinese", not
        ' "traditional chinese". Dictionary does not promise to enumerate in insertion order, so
        ' callers that show these names in a fixed order should sort them.
        Return Languages

    End Function

    ''' <summary>
    ''' Same 101 English keys as the other lists, with values for the "af" interface language.
    ''' </summary>
    Private Shared Function GetNativeList_af() As Dictionary(Of String, String)

        ' This method builds its own table from literals and shares nothing with the other lists.
        ' Editing a value here changes only the "af" result.
        Dim Languages As New Dictionary(Of String, String)

        Languages.Add("Afrikaans", "Afrikaans")
        Languages.Add("Arabic", "Arabies")
        Languages.Add("Azerbaijani", "Azerbeidjans")
        Languages.Add("Bulgarian", "Bulgaars")
        Languages.Add("Bengali", "Bengaals")
        Languages.Add("Catalan", "Katalaans")
        Languages.Add("Czech", "Tsjeggies")
        Languages.Add("Welsh", "Wallieser")
        Languages.Add("Danish", "Deensse")
        Languages.Add("German", "Duitsse")
        Languages.Add("English", "Engels")
        Languages.Add("Spanish", "Spaans")
        Languages.Add("Estonian", "Esties")
        Languages.Add("Basque", "Baskies")
        Languages.Add("Persian", "Persies")
        Languages.Add("Finnish", "Finsch")
        Languages.Add("Filipino", "Filippyns")
        Languages.Add("French", "Frans")
        Languages.Add("Irish", "Ierse taal")
        Languages.Add("Galician", "Galisies")
        ' Values may hold non-ASCII letters such as 'ĝ'. .NET strings keep them as UTF-16 text,
        ' but the source file must be saved in an encoding that preserves them, or the compiled
        ' value changes.
        Languages.Add("Gujarati", "Guĝarati")
        Languages.Add("Hebrew", "Hebreeus")
        Languages.Add("Hindi", "Hindi")
        Languages.Add("Croatian", "Kroaatsse")
        Languages.Add("Hungarian", "Hongaars")
        Languages.Add("Armenian", "Armeens")
        Languages.Add("Indonesian", "Indonesies")
        Languages.Add("Icelandic", "Yslands")
        Languages.Add("Italian", "Italiaans")
        Languages.Add("Japanese", "Japannese")
        Languages.Add("Georgian", "Georgiesch")
        Languages.Add("Kazakh", "Kasakse taal")
        Languages.Add("Khmer", "Khmereke")
        Languages.Add("Kannada", "Kannada")
        Languages.Add("Korean", "Koreaanse")
        Languages.Add("Lao", "Lao-taal")
        Languages.Add("Lithuanian", "Litausse")
        Languages.Add("Latvian", "Letseerse")
        Languages.Add("Maori", "Māori-taal")
        Languages.Add("Macedonian", "Masedonies")
        Languages.Add("Marathi", "Marathi")
        Languages.Add("Malay", "Maleisiese")
        ' Casing is kept exactly as written, so some values start in lowercase. An ordinal sort of
        ' these values would place "malteesch" after every capitalised name, since lowercase
        ' letters have higher code points than A to Z.
        Languages.Add("Maltese", "malteesch")
        Languages.Add("Burmese", "Birmese")
        Languages.Add("Nepali", "Nepalees")
        Languages.Add("Dutch", "Nederlands")
        Languages.Add("Norwegian", "Noors")
        Languages.Add("Punjabi", "Punjabi")
        Languages.Add("Polish", "Pools")
        Languages.Add("Pashto", "Pasjtoe")
        Languages.Add("Portuguese", "Portugees")
        Languages.Add("Romanian", "Rumänisch")
        Languages.Add("Russian", "Russies")
        Languages.Add("Slovak", "Slowaakse taal")
        Languages.Add("Slovenian", "Sloweens")
        Languages.Add("Somali", "Somaliese taal")
        Languages.Add("Albanian", "Albanees")
        Languages.Add("Swedish", "Sweeds")
        Languages.Add("Tamil", "Tamilse")
        Languages.Add("Telugu", "Telugo")
        Languages.Add("Thai", "Tajikse taal")
        Languages.Add("Turkmen", "Turkmeense taal")
        Languages.Add("Turkish", "Turks")
        Languages.Add("Tatar", "Tataarse taal")
        Languages.Add("Urdu", "Oerdoe")
        Languages.Add("Vietnamese", "Viëtnamees")
        Languages.Add("Chinese", "Sjinees")
        Languages.Add("Traditional Chinese", "Tradisionele Chinees")
        Languages.Add("Zulu", "Zoeloe-taal")
        Languages.Add("Akan", "Akan taal")
        Languages.Add("Blin", "Birin taal")
        Languages.Add("Western Frisian", "Wes-Fries")
        Languages.Add("Manx", "Manx-taal")
        Languages.Add("Interlingua", "Internasionale taal")
        Languages.Add("Kabyle", "Kabylies")
        Languages.Add("Kurdish", "Koerdies")
        Languages.Add("Cornish", "Korniesch")
        Languages.Add("Kyrgyz", "Kirgisische Sprache")
        ' Identical values in different lists are independent entries. "Luganda" for "Ganda"
        ' appears both here and in the "ace" list, and editing one leaves the other unchanged.
        Languages.Add("Ganda", "Luganda")
        Languages.Add("Morisyen", "Mauritiaanse Kreools")
        Languages.Add("Malagasy", "Malagassi")
        Languages.Add("Occitan", "Oksitaans")
        Languages.Add("Papiamento", "papiamentu")
        Languages.Add("Kirundi", "Karen taal")
        Languages.Add("Shona", "Sjona-taal")
        Languages.Add("Tongan", "Tongaans")
        Languages.Add("Tsonga", "Tsonga-taal")
        Languages.Add("Tagalog", "Tagalog")
        Languages.Add("Bhojpuri", "boedpoeri")
        Languages.Add("Amharic", "Amharies")
        Languages.Add("Sundanese", "Soendanees")
        Languages.Add("Berber", "Berber taal")
        Languages.Add("Maithili", "Maithili-taal")
        Languages.Add("Haitian Creole", "Haïtiaanse Kreools")
        Languages.Add("Iloko", "Ilokano taal")
        Languages.Add("Hiligaynon", "Hiligaynon taal")
        Languages.Add("Kongo", "Kongo taal")
        Languages.Add("Waray", "Vare taal")
        Languages.Add("Achinese", "Ačehski")
        Languages.Add("Umbundu", "mbundu taal")
        Languages.Add("Zaza", "Zazaki")

        ' GetShowName_NativeName passes this table straight to its caller, without copying or
        ' wrapping it.
        Return Languages

    End Function

    ''' <summary>
    ''' Same 101 English keys as the other lists, with values for the "ak" interface language.
    ''' Several values here are shared by more than one key. This is allowed because only the keys
    ''' must be unique. However, a caller cannot map a displayed value back to a single English
    ''' name, so the English key should be kept alongside anything shown to the user.
    ''' </summary>
    Private Shared Function GetNativeList_ak() As Dictionary(Of String, String)

        Dim Languages As New Dictionary(Of String, String)

        ' Some values are the same as their English key and others are not. The table stores them
        ' exactly as written, and nothing here checks or changes them.
        Languages.Add("Afrikaans", "Ɛaaeahɛae")
        Languages.Add("Arabic", "Aaɛae")
        Languages.Add("Azerbaijani", "Eew")
        Languages.Add("Bulgarian", "Iɔwwnhds")
        Languages.Add("Bengali", "Ɛae") 'Same as Hungarian & Armenian
        Languages.Add("Catalan", "Ɛadfs")
        Languages.Add("Czech", "Rhɛae")
        Languages.Add("Welsh", "OYd")
        Languages.Add("Danish", "AWawtokm")
        Languages.Add("German", "LMe")
        ' The value for "English" is a single punctuation character, with Length 1. Nothing here
        ' requires a value to contain letters, so display code receives it unchanged.
        Languages.Add("English", "’")
        Languages.Add("Spanish", "Yr")
        Languages.Add("Estonian", "Ewnhɛaeadfs")
        Languages.Add("Basque", "Rhɛae") 'Same as Czech
        Languages.Add("Persian", "Oaa")
        Languages.Add("Finnish", "Aɛdkm")
        Languages.Add("Filipino", "Ɔwwmws")
        Languages.Add("French", "Ɛɛ")
        Languages.Add("Irish", "Ɛweehɛaeaa")
        Languages.Add("Galician", "Ew hɛaehɛae")
        Languages.Add("Gujarati", "Ɛe ɛe ɛhɛae")
        Languages.Add("Hebrew", "Ohɛaehɛae")
        Languages.Add("Hindi", "Oaahɛae")
        Languages.Add("Croatian", "Oiɛae")
        Languages.Add("Hungarian", "Ɛae")
        Languages.Add("Armenian", "Ɛae") 'Same as Hungarian & Bengali
        Languages.Add("Indonesian", "Aaaw")
        Languages.Add("Icelandic", "OɛaewMhɛae")
        Languages.Add("Italian", "AMn")
        Languages.Add("Japanese", "Nɛn")
        Languages.Add("Georgian", "Eoahɛae")
        Languages.Add("Kazakh", "Eeaaa")
        Languages.Add("Khmer", "Ɛaaewhɛae")
        Languages.Add("Kannada", "Mw ohɛae")
        Languages.Add("Korean", "Hɛae")
        ' "Lao" and "Maori" share this value, as do "Malay" and "Romanian", and "Khmer" and
        ' "Sundanese". These pairs have no "Same as" note, so a reverse lookup from value to key
        ' must allow for them too.
        Languages.Add("Lao", "Rhɛaeeaa")
        Languages.Add("Lithuanian", "Ɛe ɛaaodfs")
        Languages.Add("Latvian", "Hɛaewhɛae")
        Languages.Add("Maori", "Rhɛaeeaa")
        Languages.Add("Macedonian", "Eoaɛae")
        Languages.Add("Marathi", "Eɔohɛae")
        Languages.Add("Malay", "Aaew")
        Languages.Add("Maltese", "Aɛeoeia")
        Languages.Add("Burmese", "Wmhɛae")
        Languages.Add("Nepali", "Aɛe oɛahɛae")
        Languages.Add("Dutch", "Iɔk")
        Languages.Add("Norwegian", "Aahoid")
        Languages.Add("Punjabi", "Eɔahɛaehɛae")
        Languages.Add("Polish", "Aawoo")
        Languages.Add("Pashto", "Ɔoahɛae")
        Languages.Add("Portuguese", "Kɛn")
        Languages.Add("Romanian", "Aaew")
        Languages.Add("Russian", "Iaaa")
        Languages.Add("Slovak", "Eeaaa")
        Languages.Add("Slovenian", "Ewnhɛae")
        Languages.Add("Somali", "Eaaɛwhɛaeeaa")
        Languages.Add("Albanian", "Aɛwnhɛae")
        Languages.Add("Swedish", "Onwɛ")
        Languages.Add("Tamil", "Uahɛae")
        Languages.Add("Telugu", "Ns ohɛae")
        Languages.Add("Thai", "Eaaa")
        Languages.Add("Turkmen", "EaaaSm eaa")
        Languages.Add("Turkish", "Nɛe")
        Languages.Add("Tatar", "Eeaahɛae")
        Languages.Add("Urdu", "Oɛm hɛae")
        Languages.Add("Vietnamese", "KinafeknoSao")
        Languages.Add("Chinese", "Iw")
        Languages.Add("Traditional Chinese", "Ɔww")
        Languages.Add("Zulu", "Eeaaa")
        ' "Akan" is this list's own interface language. Its value is also used for "Kazakh",
        ' "Slovak", "Zulu" and "Kirundi", a group of five keys with no "Same as" note, so it
        ' cannot be told apart from them by value alone.
        Languages.Add("Akan", "Eeaaa")
        Languages.Add("Blin", "Ɔaɔn eaaa")
        Languages.Add("Western Frisian", "ƐtaoeɔAfsae")
        Languages.Add("Manx", "Eɔahem eaa")
        Languages.Add("Interlingua", "AWɛeaaa")
        Languages.Add("Kabyle", "ƆwtAhɛae")
        Languages.Add("Kurdish", "Eoaɛae") 'Same as Macedonian
        Languages.Add("Cornish", "Nɛohɛae")
        Languages.Add("Kyrgyz", "ƐwS hɛaeeaa")
        Languages.Add("Ganda", "Ɛwnhɛaewhɛae")
        Languages.Add("Morisyen", "Ɔwwdfsafsae")
        Languages.Add("Malagasy", "Aaaohɛae")
        Languages.Add("Occitan", "Aaaaahɛae")
        ' A slash inside a value is only a character. Nothing here splits this value into two
        ' names.
        Languages.Add("Papiamento", "Oɛaeawfsae/ahɛae")
        Languages.Add("Kirundi", "Eeaaa")
        Languages.Add("Shona", "MWieo eaa")
        Languages.Add("Tongan", "Ew eeoahɛae")
        Languages.Add("Tsonga", "AaMeeaaa")
        Languages.Add("Tagalog", "EewMɛaewhɛae")
        Languages.Add("Bhojpuri", "Ɛe hɛaehɛaehɛae")
        Languages.Add("Amharic", "EewMhɛae")
        Languages.Add("Sundanese", "Ɛaaewhɛae")
        Languages.Add("Berber", "Eaa")
        Languages.Add("Maithili", "Ɛe eaaahɛae")
        Languages.Add("Haitian Creole", "Eeɔaɛfsafs")
        Languages.Add("Iloko", "Nwnhɛae eaa")
        Languages.Add("Hiligaynon", "Rɛaaaaaaahɛae")
        Languages.Add("Kongo", "Eaaahɛae")
        Languages.Add("Waray", "Hɛaeeaaa")
        Languages.Add("Achinese", "EewMɛaewhɛae") 'Same as Tagalog
        ' This value begins with the same punctuation character used for "English". An ordinal
        ' sort places it by that character's code point, not among names that start with a letter.
        Languages.Add("Umbundu", "’Hɛaeeaa")
        Languages.Add("Zaza", "Hɛaeoaw")

        ' The table lives only in a local variable and this method keeps no reference to it, so
        ' after this return the caller alone holds it.
        Return Languages

    End Function

End Class
