' Builds lookup tables that map an English language name, such as "German", to that language's
' name as written for one display language. Each function fills a new Dictionary from a literal
' initializer and returns it. The functions share no state, keep no cache and can be called in any
' order or repeatedly. All five tables use the same English keys in the same order, so a caller
' can switch display language by calling a different function and looking up the same key. The
' functions are Private Shared, so only code of AllLangNativeList calls them, and it needs no
' instance to do so.
Partial Friend Class AllLangNativeList

#Region "Native"
    ''' <summary>
    ''' Returns the table whose values are this function's renderings of each language name. A
    ''' lookup goes by the English key, so GetNativeList_war()("German") gives "Alemanya" and
    ''' ("Filipino") gives "Pilipino". Many values are the same text as their key, such as "Bengali"
    ''' or "Kannada". Such a pair is still an ordinary entry, so a caller cannot treat "value equals
    ''' key" as a sign that the lookup found nothing.
    ''' </summary>
    Private Shared Function GetNativeList_war() As Dictionary(Of String, String)
        ' The From initializer calls Add once per pair, top to bottom. If a key appears twice, Add
        ' throws ArgumentException on the second one, the function exits with that exception, and
        ' it returns no table. Key lookups use the default string comparer, which is ordinal and
        ' case-sensitive. "German" matches, but "german" or "German " does not. Reading a missing
        ' key through the indexer throws KeyNotFoundException, so use TryGetValue when the key
        ' comes from outside these lists. "Chinese" and "Traditional Chinese" are separate keys,
        ' and neither matches a partial lookup of the other.
        Dim NativeList As New Dictionary(Of String, String) From {
            {"Afrikaans", "Afrikaans"},     ' 南非荷兰语
            {"Arabic", "Arabic"},            ' 阿拉伯语
            {"Azerbaijani", "Azerbaijani"},    ' 阿塞拜疆语
            {"Bulgarian", "Bulgarian"},       ' 保加利亚语
            {"Bengali", "Bengali"},          ' 孟加拉语
            {"Catalan", "Catalana"},         ' 加泰罗尼亚语
            {"Czech", "Czecho"},             ' 捷克语
            {"Welsh", "Welsh"},              ' 威尔士语
            {"Danish", "Danesa"},            ' 丹麦语
            {"German", "Alemanya"},            ' 德语
            {"English", "Inglesn"},            ' 英语
            {"Spanish", "Espanyola"},         ' 西班牙语
            {"Estonian", "Estonia"},       ' 爱沙尼亚语
            {"Basque", "Baske"},             ' 巴斯克语
            {"Persian", "Persiano"},           ' 波斯语
            {"Finnish", "Finlandis"},         ' 芬兰语
            {"Filipino", "Pilipino"},
            {"French", "Pranses"},            ' 法语
            {"Irish", "Irish nga yinako"},           ' 爱尔兰语
            {"Galician", "Galician"},         ' 加利西亚语
            {"Gujarati", "Gujarati"},         ' 古吉拉特语
            {"Hebrew", "Hebrew"},            ' 希伯来语
            {"Hindi", "Hindin"},              ' 印地语
            {"Croatian", "Croatia"},        ' 克罗地亚语
            {"Hungarian", "Hungarian"},       ' 匈牙利语
            {"Armenian", "Armenian"},        ' 亚美尼亚语
            {"Indonesian", "Indonesian"},      ' 印尼语
            {"Icelandic", "Icelandic"},       ' 冰岛语
            {"Italian", "Italyanon"},           ' 意大利语
            {"Japanese", "Hapones"},           ' 日语
            {"Georgian", "Georgian"},        ' 格鲁吉亚语
            {"Kazakh", "Kazakh nga yinaka"},             ' 哈萨克语
            {"Khmer", "Khmero"},            ' 高棉语
            {"Kannada", "Kannada"},          ' 卡纳达语
            {"Korean", "Koreano"},             ' 韩语
            {"Lao", "Lao nga yinaka"},               ' 老挝语
            {"Lithuanian", "Lithuanian"},      ' 立陶宛语
            {"Latvian", "Latvian"},       ' 拉脱维亚语
            {"Maori", "Maori nga yinako"},             ' 毛利语
            {"Macedonian", "Masedonia"},   ' 马其顿语
            {"Marathi", "Marathi"},          ' 马拉地语
            {"Malay", "Malaya"},              ' 马来语
            {"Maltese", "Malteseo"},            ' 马耳他语
            {"Burmese", "Burmese"},          ' 缅甸语
            {"Nepali", "Nepali"},             ' 尼泊尔语
            {"Dutch", "Olandes"},               ' 荷兰语
            {"Norwegian", "Norwego"},            ' 挪威语
            {"Punjabi", "Punjabi"},           ' 旁遮普语
            {"Polish", "Polakos"},               ' 波兰语
            {"Pashto", "Pashto"},             ' 普什图语
            {"Portuguese", "Portuguese"},        ' 葡萄牙语
            {"Romanian", "Romanian"},       ' 罗马尼亚语
            {"Russian", "Ruso"},               ' 俄语
            {"Slovak", "Slovak nga yinaka"},               ' 斯洛伐克语
            {"Slovenian", "Slovenia"},         ' 斯洛文尼亚语
            {"Somali", "Somali nga yinako"},             ' 索马里语
            {"Albanian", "Albania"},         ' 阿尔巴尼亚语
            {"Swedish", "Suweko"},              ' 瑞典语
            {"Tamil", "Tamil"},               ' 泰米尔语
            {"Telugu", "Telugu"},            ' 泰卢固语
            {"Thai", "Thailand nga yinaka"}, ' 泰语
            {"Turkmen", "Turmen"},              ' 土库曼语
            {"Turkish", "Turko"},             ' 土耳其语
            {"Tatar", "Tatar nga yinako"},                ' 塔塔尔语
            {"Urdu", "Urdu"},               ' 乌尔都语
            {"Vietnamese", "Vietnameses"},       ' 越南语
            {"Chinese", "Intsik"},                ' 简体中文
            {"Traditional Chinese", "Tradisyonal nga Insika"},      ' 繁体中文
            {"Zulu", "Zulu nga yinako"},                ' 祖鲁语
            {"Akan", "# Pinulongan nga Akan"},               ' 阿肯语
            {"Blin", "Birin language"},                ' 比林语
            {"Western Frisian", "Wes-Frysk"},    ' 西弗里斯语
            {"Manx", "Manx nga yinaknan"},               ' 马恩语
            {"Interlingua", "Internasyonal nga yinaknan"},        ' 国际语
            {"Kabyle", "Kabyle"},               ' 卡拜尔语
            {"Kurdish", "Kurdo"},             ' 库尔德语
            {"Cornish", "Korniska"},             ' 康沃尔语
            {"Kyrgyz", "Kyrgyz nga yinako"},              ' 吉尔吉斯语
            {"Ganda", "Luganda"},              ' 卢干达语
            {"Morisyen", "Mauritian Creole"},      ' 毛里求斯克里奥尔语
            {"Malagasy", "Malagasy"},        ' 马达加斯加语
            {"Occitan", "Occitan"},            ' 奥克语
            {"Papiamento", "Papiamento"},          ' 帕皮阿门托语
            {"Kirundi", "Karen"},             ' 克伦地语
            {"Shona", "Shona"},              ' 修纳语
            {"Tongan", "Tonga"},               ' 汤加语
            {"Tsonga", "Tsonga nga yinako"},             ' 宗加语
            {"Tagalog", "Tagalog"},
            {"Bhojpuri", "Bhojpuri"},          ' 博杰普尔语
            {"Amharic", "Amharic"},          ' 阿姆哈拉语
            {"Sundanese", "Sundaneses"},          ' 巽他语
            {"Berber", "Berber yinako"},             ' 柏柏尔语
            {"Maithili", "Maithili nga yinako"},           ' 迈蒂利语
            {"Haitian Creole", "Haiti Creole"},   ' 海地克里奥尔语
            {"Iloko", "Ilocano nga yinako"},             ' 伊洛卡诺语
            {"Hiligaynon", "Hiligaynon"},      ' 希利盖农语
            {"Kongo", "Kongo nga yinako"},               ' 刚果语
            {"Waray", "Vare nga yinako"},               ' 瓦雷语
            {"Achinese", "Acehneses"},           '亚齐语
            {"Umbundu", "Mbundu"},          ' 姆本杜语
            {"Zaza", "Zazaki"}            ' 扎扎其语
        }
        ' Hands back the dictionary built on this call. Nothing else holds a reference to it, so
        ' the caller may add, change or remove entries without affecting later calls, which each
        ' build a fresh table. The other side of this is that every call allocates and fills a new
        ' table. A caller that looks names up often should keep the result rather than call again
        ' for each lookup.
        Return NativeList
    End Function

    ''' <summary>
    ''' Returns the table for the zh-Hant case named in the comment below, with names written in
    ''' Traditional Chinese characters. For example, ("Italian") gives "義大利語" and ("Azerbaijani")
    ''' gives "亞塞拜然語". The two Chinese keys come back as "中文" and "中文繁體". The Simplified table
    ''' returns "中文" and "中文繁体" for the same keys, so only the second value differs between those
    ''' two tables.
    ''' </summary>
    Private Shared Function GetNativeList_zh_Hant() As Dictionary(Of String, String)
        ' zh-Hant 繁体中文（台湾、香港、澳门等地可能会选用，可以参考也可以调整）
        Dim NativeList As New Dictionary(Of String, String) From {
            {"Afrikaans", "南非荷蘭語"},     ' 南非荷兰语
            {"Arabic", "阿拉伯語"},            ' 阿拉伯语
            {"Azerbaijani", "亞塞拜然語"},    ' 阿塞拜疆语
            {"Bulgarian", "保加利亞語"},       ' 保加利亚语
            {"Bengali", "孟加拉語"},          ' 孟加拉语
            {"Catalan", "加泰羅尼亞語"},         ' 加泰罗尼亚语
            {"Czech", "捷克語"},             ' 捷克语
            {"Welsh", "威爾斯語"},              ' 威尔士语
            {"Danish", "丹麥語"},            ' 丹麦语
            {"German", "德語"},            ' 德语
            {"English", "英語"},            ' 英语
            {"Spanish", "西班牙語"},         ' 西班牙语
            {"Estonian", "愛沙尼亞語"},       ' 爱沙尼亚语
            {"Basque", "巴斯克語"},             ' 巴斯克语
            {"Persian", "波斯語"},           ' 波斯语
            {"Finnish", "芬蘭語"},         ' 芬兰语
            {"Filipino", "菲律賓語"},
            {"French", "法語"},            ' 法语
            {"Irish", "愛爾蘭語"},           ' 爱尔兰语
            {"Galician", "加利西亞語"},         ' 加利西亚语
            {"Gujarati", "古吉拉特語"},         ' 古吉拉特语
            {"Hebrew", "希伯來語"},            ' 希伯来语
            {"Hindi", "印地語"},              ' 印地语
            {"Croatian", "克羅地亞語"},        ' 克罗地亚语
            {"Hungarian", "匈牙利語"},       ' 匈牙利语
            {"Armenian", "亞美尼亞語"},        '亚美尼亚语
            {"Indonesian", "印尼語"},      ' 印尼语
            {"Icelandic", "冰島語"},       ' 冰岛语
            {"Italian", "義大利語"},           ' 意大利语
            {"Japanese", "日語"},           ' 日语
            {"Georgian", "格魯吉亞語"},        ' 格鲁吉亚语
            {"Kazakh", "哈薩克語"},             ' 哈萨克语
            {"Khmer", "高棉語"},            ' 高棉语
            {"Kannada", "卡納達語"},          ' 卡纳达语
            {"Korean", "韓語"},             ' 韩语
            {"Lao", "老撾語"},               ' 老挝语
            {"Lithuanian", "立陶宛語"},      ' 立陶宛语
            {"Latvian", "拉脫維亞語"},       ' 拉脱维亚语
            {"Maori", "毛利語"},             ' 毛利语
            {"Macedonian", "馬其頓語"},   ' 马其顿语
            {"Marathi", "馬拉地語"},          ' 马拉地语
            {"Malay", "馬來語"},              ' 马来语
            {"Maltese", "馬爾他語"},            ' 马耳他语
            {"Burmese", "緬甸語"},          ' 缅甸语
            {"Nepali", "尼泊爾語"},             ' 尼泊尔语
            {"Dutch", "荷蘭語"},               ' 荷兰语
            {"Norwegian", "挪威語"},            ' 挪威语
            {"Punjabi", "旁遮普語"},           ' 旁遮普语
            {"Polish", "波蘭語"},               ' 波兰语
            {"Pashto", "普什圖語"},             ' 普什图语
            {"Portuguese", "葡萄牙語"},        ' 葡萄牙语
            {"Romanian", "羅馬尼亞語"},       ' 罗马尼亚语
            {"Russian", "俄語"},               ' 俄语
            {"Slovak", "斯洛伐克語"},               ' 斯洛伐克语
            {"Slovenian", "斯洛維尼亞語"},         ' 斯洛文尼亚语
            {"Somali", "索馬里語"},             ' 索马里语
            {"Albanian", "阿爾巴尼亞語"},         ' 阿尔巴尼亚语
            {"Swedish", "瑞典語"},              ' 瑞典语
            {"Tamil", "泰米爾語"},               ' 泰米尔语
            {"Telugu", "泰盧固語"},            ' 泰卢固语
            {"Thai", "泰語"}, ' 泰语
            {"Turkmen", "土庫曼語"},              ' 土库曼语
            {"Turkish", "土耳其語"},             ' 土耳其语
            {"Tatar", "塔塔爾語"},                ' 塔塔尔语
            {"Urdu", "烏爾都語"},               ' 乌尔都语
            {"Vietnamese", "越南語"},       ' 越南语
            {"Chinese", "中文"},                ' 简体中文
            {"Traditional Chinese", "中文繁體"},      ' 繁体中文
            {"Zulu", "祖魯語"},                ' 祖鲁语
            {"Akan", "阿肯語"},               ' 阿肯语
            {"Blin", "比林語"},                ' 比林语
            {"Western Frisian", "西弗里斯語"},    ' 西弗里斯语
            {"Manx", "馬恩語"},               ' 马恩语
            {"Interlingua", "國際語"},        ' 国际语
            {"Kabyle", "卡拜爾語"},               ' 卡拜尔语
            {"Kurdish", "庫爾德語"},             ' 库尔德语
            {"Cornish", "康瓦爾語"},             ' 康沃尔语
            {"Kyrgyz", "吉爾吉斯語"},              ' 吉尔吉斯语
            {"Ganda", "盧干達語"},              ' 卢干达语
            {"Morisyen", "毛里求斯克里奧爾語"},      ' 毛里求斯克里奥尔语
            {"Malagasy", "馬達加斯加語"},        ' 马达加斯加语
            {"Occitan", "奧克語"},            ' 奥克语
            {"Papiamento", "帕皮阿門托語"},          ' 帕皮阿门托语
            {"Kirundi", "克倫地語"},             ' 克伦地语
            {"Shona", "修納語"},              ' 修纳语
            {"Tongan", "湯加語"},               ' 汤加语
            {"Tsonga", "聰加語"},             ' 宗加语
            {"Tagalog", "他加祿語"},
            {"Bhojpuri", "博傑普爾語"},          ' 博杰普尔语
            {"Amharic", "阿姆哈拉語"},          ' 阿姆哈拉语
            {"Sundanese", "巽他語"},          ' 巽他语
            {"Berber", "柏柏爾語"},             ' 柏柏尔语
            {"Maithili", "邁蒂利語"},           ' 迈蒂利语
            {"Haitian Creole", "海地克里奧爾語"},   ' 海地克里奥尔语
            {"Iloko", "伊洛卡諾語"},             ' 伊洛卡诺语
            {"Hiligaynon", "希利蓋農語"},      ' 希利盖农语
            {"Kongo", "剛果語"},               ' 刚果语
            {"Waray", "瓦雷語"},               ' 瓦雷语
            {"Achinese", "亞齊語"},           '亚齐语
            {"Umbundu", "姆本杜語"},          ' 姆本杜语
            {"Zaza", "扎扎其語"}            ' 扎扎其语
        }
        ' Returns this call's own new instance, under the same ownership rule as the other
        ' functions in this file. Changes a caller makes to it never reach the next table built
        ' here.
        Return NativeList
    End Function

    ''' <summary>
    ''' Returns the table for the zh case named in the comment below, using Simplified Chinese
    ''' characters. Only the string value inside each pair is returned. The trailing Chinese
    ''' comments are not data and do not always match it. For example, "Indonesian" returns "印度尼西亚语"
    ''' even though its comment reads 印尼语. Values can also differ from the Traditional table beyond
    ''' the character forms: "Tatar" gives "鞑靼语" here but "塔塔爾語" there, and "Malagasy" gives "马尔加什语"
    ''' here but "馬達加斯加語" there.
    ''' </summary>
    Private Shared Function GetNativeList_zh() As Dictionary(Of String, String)
        ' zh 简体中文
        Dim NativeList As New Dictionary(Of String, String) From {
            {"Afrikaans", "南非荷兰语"},     ' 南非荷兰语
            {"Arabic", "阿拉伯语"},            ' 阿拉伯语
            {"Azerbaijani", "阿塞拜疆语"},    ' 阿塞拜疆语
            {"Bulgarian", "保加利亚语"},       ' 保加利亚语
            {"Bengali", "孟加拉语"},          ' 孟加拉语
            {"Catalan", "加泰罗尼亚语"},         ' 加泰罗尼亚语
            {"Czech", "捷克语"},             ' 捷克语
            {"Welsh", "威尔士语"},              ' 威尔士语
            {"Danish", "丹麦语"},            ' 丹麦语
            {"German", "德语"},            ' 德语
            {"English", "英语"},            ' 英语
            {"Spanish", "西班牙语"},         ' 西班牙语
            {"Estonian", "爱沙尼亚语"},       ' 爱沙尼亚语
            {"Basque", "巴斯克语"},             ' 巴斯克语
            {"Persian", "波斯语"},           ' 波斯语
            {"Finnish", "芬兰语"},         ' 芬兰语
            {"Filipino", "菲律宾语"},
            {"French", "法语"},            ' 法语
            {"Irish", "爱尔兰语"},           ' 爱尔兰语
            {"Galician", "加利西亚语"},         ' 加利西亚语
            {"Gujarati", "古吉拉特语"},         ' 古吉拉特语
            {"Hebrew", "希伯来语"},            ' 希伯来语
            {"Hindi", "印地语"},              ' 印地语
            {"Croatian", "克罗地亚语"},        ' 克罗地亚语
            {"Hungarian", "匈牙利语"},       ' 匈牙利语
            {"Armenian", "亚美尼亚语"},        '亚美尼亚语
            {"Indonesian", "印度尼西亚语"},      ' 印尼语
            {"Icelandic", "冰岛语"},       '冰岛语
            {"Italian", "意大利语"},           ' 意大利语
            {"Japanese", "日语"},           ' 日语
            {"Georgian", "格鲁吉亚语"},        ' 格鲁吉亚语
            {"Kazakh", "哈萨克语"},             ' 哈萨克语
            {"Khmer", "高棉语"},            ' 高棉语
            {"Kannada", "卡纳达语"},          ' 卡纳达语
            {"Korean", "韩语"},             ' 韩语
            {"Lao", "老挝语"},               ' 老挝语
            {"Lithuanian", "立陶宛语"},      ' 立陶宛语
            {"Latvian", "拉脱维亚语"},       ' 拉脱维亚语
            {"Maori", "毛利语"},             ' 毛利语
            {"Macedonian", "马其顿语"},   ' 马其顿语
            {"Marathi", "马拉地语"},          ' 马拉地语
            {"Malay", "马来语"},              ' 马来语
            {"Maltese", "马耳他语"},            ' 马耳他语
            {"Burmese", "缅甸语"},          ' 缅甸语
            {"Nepali", "尼泊尔语"},             ' 尼泊尔语
            {"Dutch", "荷兰语"},               ' 荷兰语
            {"Norwegian", "挪威语"},            ' 挪威语
            {"Punjabi", "旁遮普语"},           ' 旁遮普语
            {"Polish", "波兰语"},               ' 波兰语
            {"Pashto", "普什图语"},             ' 普什图语
            {"Portuguese", "葡萄牙语"},        ' 葡萄牙语
            {"Romanian", "罗马尼亚语"},       ' 罗马尼亚语
            {"Russian", "俄语"},               ' 俄语
            {"Slovak", "斯洛伐克语"},               ' 斯洛伐克语
            {"Slovenian", "斯洛文尼亚语"},         ' 斯洛文尼亚语
            {"Somali", "索马里语"},             ' 索马里语
            {"Albanian", "阿尔巴尼亚语"},         ' 阿尔巴尼亚语
            {"Swedish", "瑞典语"},              ' 瑞典语
            {"Tamil", "泰米尔语"},               ' 泰米尔语
            {"Telugu", "泰卢固语"},            ' 泰卢固语
            {"Thai", "泰语"}, ' 泰语
            {"Turkmen", "土库曼语"},              ' 土库曼语
            {"Turkish", "土耳其语"},             ' 土耳其语
            {"Tatar", "鞑靼语"},                ' 鞑靼语
            {"Urdu", "乌尔都语"},               ' 乌尔都语
            {"Vietnamese", "越南语"},       ' 越南语
            {"Chinese", "中文"},                ' 简体中文
            {"Traditional Chinese", "中文繁体"},      ' 繁体中文
            {"Zulu", "祖鲁语"},                ' 祖鲁语
            {"Akan", "阿肯语"},               ' 阿肯语
            {"Blin", "比林语"},                ' 比林语
            {"Western Frisian", "西弗里斯语"},    ' 西弗里斯语
            {"Manx", "马恩语"},               ' 马恩语
            {"Interlingua", "国际语"},        ' 国际语
            {"Kabyle", "卡拜尔语"},               ' 卡拜尔语
            {"Kurdish", "库尔德语"},             ' 库尔德语
            {"Cornish", "康沃尔语"},             ' 康沃尔语
            {"Kyrgyz", "吉尔吉斯语"},              ' 吉尔吉斯语
            {"Ganda", "卢干达语"},              ' 卢干达语
            {"Morisyen", "毛里求斯克里奥尔语"},      ' 毛里求斯克里奥尔语
            {"Malagasy", "马尔加什语"},        ' 马尔加什语
            {"Occitan", "奥克语"},            ' 奥克语
            {"Papiamento", "帕皮阿门托语"},          ' 帕皮阿门托语
            {"Kirundi", "克伦地语"},             ' 克伦地语
            {"Shona", "修纳语"},              ' 修纳语
            {"Tongan", "汤加语"},               ' 汤加语
            {"Tsonga", "聪加语"},             ' 宗加语
            {"Tagalog", "塔加洛语"},
            {"Bhojpuri", "博杰普尔语"},          ' 博杰普尔语
            {"Amharic", "阿姆哈拉语"},          ' 阿姆哈拉语
            {"Sundanese", "巽他语"},          ' 巽他语
            {"Berber", "柏柏尔语"},             ' 柏柏尔语
            {"Maithili", "迈蒂利语"},           ' 迈蒂利语
            {"Haitian Creole", "海地克里奥尔语"},   ' 海地克里奥尔语
            {"Iloko", "伊洛卡诺语"},             ' 伊洛卡诺语
            {"Hiligaynon", "希利盖农语"},      ' 希利盖农语
            {"Kongo", "刚果语"},               ' 刚果语
            {"Waray", "瓦雷语"},               ' 瓦雷语
            {"Achinese", "亚齐语"},           '亚齐语
            {"Umbundu", "姆本杜语"},          ' 姆本杜语
            {"Zaza", "扎扎其语"}            ' 扎扎其语
        }
        ' Ends the Simplified table. When editing any table, add or remove the same English key in
        ' every function of this file. Otherwise a key that works for one display language throws
        ' KeyNotFoundException through the indexer for another.
        Return NativeList
    End Function

    ''' <summary>
    ''' Returns the table whose values mostly take forms with an "Isi", "I-" or "Ulimi lw" prefix.
    ''' For example, ("English") gives "IsiNgisi" and ("Thai") gives "Ulimi lwesiThai". Some pairs
    ''' keep the English spelling unchanged, such as "Cornish", "Occitan", "Papiamento", "Tagalog"
    ''' and "Bhojpuri". As in the other tables, that is a normal hit, not a fallback.
    ''' </summary>
    Private Shared Function GetNativeList_zu() As Dictionary(Of String, String)
        ' Keeps the same English key list, in the same order, as the other four functions. That
        ' lets a caller index any of the tables with one key. Values may repeat across different
        ' keys without any error, because the Dictionary checks only keys for duplicates. Only a
        ' repeated key would make Add throw while this initializer runs.
        Dim NativeList As New Dictionary(Of String, String) From {
            {"Afrikaans", "Isi-Afrikaans"},     ' 南非荷兰语
            {"Arabic", "Isi-Arabhi"},            ' 阿拉伯语
            {"Azerbaijani", "I-Azerbaijani"},    ' 阿塞拜疆语
            {"Bulgarian", "IsiBulgaria"},       ' 保加利亚语
            {"Bengali", "I-Bengali"},          ' 孟加拉语
            {"Catalan", "IsiCatalani"},         ' 加泰罗尼亚语
            {"Czech", "ICzech"},             ' 捷克语
            {"Welsh", "I-Welsh"},              ' 威尔士语
            {"Danish", "IsiDanish"},            ' 丹麦语
            {"German", "IsiJalimane"},            ' 德语
            {"English", "IsiNgisi"},            ' 英语
            {"Spanish", "ISpanish"},         ' 西班牙语
            {"Estonian", "Isi-Estonian"},       ' 爱沙尼亚语
            {"Basque", "I-Basque"},             ' 巴斯克语
            {"Persian", "IPheresin"},           ' 波斯语
            {"Finnish", "IsiFinnishi"},         ' 芬兰语
            {"Filipino", "IPhilippines"},
            {"French", "IsiFulentshi"},            ' 法语
            {"Irish", "Ulimi lwase-Irelid"},           ' 爱尔兰语
            {"Galician", "IGalician"},         ' 加利西亚语
            {"Gujarati", "Isi-Gujarati"},         ' 古吉拉特语
            {"Hebrew", "Isi-Hebheru"},            ' 希伯来语
            {"Hindi", "IsiHidi"},              ' 印地语
            {"Croatian", "Isi-Croatia"},        ' 克罗地亚语
            {"Hungarian", "IsiHungary"},       ' 匈牙利语
            {"Armenian", "I-Armenian"},        '亚美尼亚语
            {"Indonesian", "Isi-Indonesian"},      ' 印尼语
            {"Icelandic", "Isi-Icelandic"},       '冰岛语
            {"Italian", "Isi-Italy"},           ' 意大利语
            {"Japanese", "IsiJapane"},           ' 日语
            {"Georgian", "IsiGeorgia"},        ' 格鲁吉亚语
            {"Kazakh", "Ulimi lwesiKazakh"},             ' 哈萨克语
            {"Khmer", "Khmera"},            ' 高棉语
            {"Kannada", "Kannadas"},          ' 卡纳达语
            {"Korean", "IsiKorea"},             ' 韩语
            {"Lao", "Ulimi lwesiLao"},               ' 老挝语
            {"Lithuanian", "IsiLithuanian"},      ' 立陶宛语
            {"Latvian", "IsiLatvia"},       ' 拉脱维亚语
            {"Maori", "Ulimi lwamaMaori"},             ' 毛利语
            {"Macedonian", "I-Makedonia"},   ' 马其顿语
            {"Marathi", "IMarathi"},          ' 马拉地语
            {"Malay", "IsiMalay"},              ' 马来语
            {"Maltese", "Isi-Malte"},            ' 马耳他语
            {"Burmese", "IBurmae"},          ' 缅甸语
            {"Nepali", "INepali"},             ' 尼泊尔语
            {"Dutch", "IsiDashi"},               ' 荷兰语
            {"Norwegian", "IsiNorwayi"},            ' 挪威语
            {"Punjabi", "IsiPunjabi"},           ' 旁遮普语
            {"Polish", "IsiPolish"},               ' 波兰语
            {"Pashto", "I-Pashto"},             ' 普什图语
            {"Portuguese", "IsiPutukezi"},        ' 葡萄牙语
            {"Romanian", "IsiRomanian"},       ' 罗马尼亚语
            {"Russian", "IsiRussia"},               ' 俄语
            {"Slovak", "Ulimi lweSlovak"},               ' 斯洛伐克语
            {"Slovenian", "IsiSlovenian"},         ' 斯洛文尼亚语
            {"Somali", "Ulimi lweSomali"},             ' 索马里语
            {"Albanian", "I-Albanian"},         ' 阿尔巴尼亚语
            {"Swedish", "IsiSwedi"},              ' 瑞典语
            {"Tamil", "IsiTamil"},               ' 泰米尔语
            {"Telugu", "I-Telugu"},            ' 泰卢固语
            {"Thai", "Ulimi lwesiThai"}, ' 泰语
            {"Turkmen", "Ulimi lweTurkmene"},              ' 土库曼语
            {"Turkish", "Isi-Turkish"},             ' 土耳其语
            {"Tatar", "Ulimi lwesiTatar"},                ' 塔塔尔语
            {"Urdu", "Isi-Urdu"},               ' 乌尔都语
            {"Vietnamese", "IsiVietname"},       ' 越南语
            {"Chinese", "Isi-Shayini"},                ' 简体中文
            {"Traditional Chinese", "Isi-Shayina sendabuko"},      ' 繁体中文
            {"Zulu", "Ulimi lwesiZuluu"},                ' 祖鲁语
            {"Akan", "Ulimi lwama-Akan."},               ' 阿肯语
            {"Blin", "Ulimi lweBirin"},                ' 比林语
            {"Western Frisian", "INtshonalanga Frisian"},    ' 西弗里斯语
            {"Manx", "Ulimi lwesiManx"},               ' 马恩语
            {"Interlingua", "Ulimi lwamazwe omhlaba"},        '国际语
            {"Kabyle", "IKabyle"},               ' 卡拜尔语
            {"Kurdish", "IsiKurdish"},             ' 库尔德语
            {"Cornish", "Cornish"},             '康沃尔语
            {"Kyrgyz", "Ulimi lwesiKyrgyz"},              ' 吉尔吉斯语
            {"Ganda", "ILugandada"},              ' 卢干达语
            {"Morisyen", "ICreole yaseMauritia"},      '毛里求斯克里奥尔语
            {"Malagasy", "IsiMalagasy"},        '马尔加什语
            {"Occitan", "Occitan"},            ' 奥克语
            {"Papiamento", "Papiamento"},          ' 帕皮阿门托语
            {"Kirundi", "Ulimi lweKaren"},             ' 克伦地语
            {"Shona", "Ulimi lweShona"},              ' 修纳语
            {"Tongan", "I-Tongan"},               ' 汤加语
            {"Tsonga", "Ulimi lwe-Tsonga"},             ' 宗加语
            {"Tagalog", "Tagalog"},
            {"Bhojpuri", "Bhojpuri"},          ' 博杰普尔语
            {"Amharic", "Isi-Amharic"},          ' 阿姆哈拉语
            {"Sundanese", "I-Sundane"},          ' 巽他语
            {"Berber", "Ulimi lwesiBerber"},             ' 柏柏尔语
            {"Maithili", "Ulimi lweMaithili"},           ' 迈蒂利语
            {"Haitian Creole", "ICreole yaseHaitin"},   ' 海地克里奥尔语
            {"Iloko", "Ulimi lwe-Ilocano"},             ' 伊洛卡诺语
            {"Hiligaynon", "Ulimi lweHiligaynon"},      ' 希利盖农语
            {"Kongo", "Ulimi lweKongo"},               ' 刚果语
            {"Waray", "Ulimi lwe-vare"},               ' 瓦雷语
            {"Achinese", "I-Acehneses"},           '亚齐语
            {"Umbundu", "Ulimi lwe-Mbundu"},          ' 姆本杜语
            {"Zaza", "Zazaki"}            ' 扎扎其语
        }
        ' Returns the new table. Because nothing here is cached, two calls return two distinct
        ' objects with equal contents. A reference comparison between them is False, even though
        ' every key gives the same value in both.
        Return NativeList
    End Function

    ''' <summary>
    ''' Returns the last table in this file. Its values contain non-ASCII letters such as "Çinê",
    ''' "Fransêstî" and "Zêna Māori". A caller that compares these strings with user input or stored
    ''' text must use the same exact characters, because the lookup compares keys ordinally and does
    ''' no normalisation. The values themselves are returned as written, accents included.
    ''' </summary>
    Private Shared Function GetNativeList_zza() As Dictionary(Of String, String)
        ' Like the other initializers, this one runs on every call and adds its pairs in order. If
        ' any Add fails, nothing is returned. The key column is plain English text identical to
        ' that of the other tables. Renaming a key in one table only, for example changing "Iloko"
        ' to "Ilocano", would make lookups by the old key fail in that table alone.
        Dim NativeList As New Dictionary(Of String, String) From {
            {"Afrikaans", "Afrikans"},     ' 南非荷兰语
            {"Arabic", "Arabî"},            ' 阿拉伯语
            {"Azerbaijani", "Azerbaijani"},    ' 阿塞拜疆语
            {"Bulgarian", "BulgariyaName"},       ' 保加利亚语
            {"Bengali", "Bengali"},          ' 孟加拉语
            {"Catalan", "Catalana"},         ' 加泰罗尼亚语
            {"Czech", "Çekek"},             ' 捷克语
            {"Welsh", "Welsha"},              ' 威尔士语
            {"Danish", "DanyaName"},            ' 丹麦语
            {"German", "Alemana"},            ' 德语
            {"English", "Inglês"},            ' 英语
            {"Spanish", "SpanyaName"},         ' 西班牙语
            {"Estonian", "EstoniyaName"},       ' 爱沙尼亚语
            {"Basque", "Baske"},             ' 巴斯克语
            {"Persian", "Persa"},           ' 波斯语
            {"Finnish", "Finnisha"},         ' 芬兰语
            {"Filipino", "Filipino"},
            {"French", "Fransêstî"},            ' 法语
            {"Irish", "Irlanda zuwanî"},           ' 爱尔兰语
            {"Galician", "GaliciyaName"},         ' 加利西亚语
            {"Gujarati", "Gujarati"},         ' 古吉拉特语
            {"Hebrew", "Hebrew"},            ' 希伯来语
            {"Hindi", "Hindin"},              ' 印地语
            {"Croatian", "Kroatyi"},        ' 克罗地亚语
            {"Hungarian", "Hungaria"},       ' 匈牙利语
            {"Armenian", "Armeniani"},        '亚美尼亚语
            {"Indonesian", "IndoneziyaName"},      ' 印尼语
            {"Icelandic", "Islandic"},       '冰岛语
            {"Italian", "Italiyan"},           ' 意大利语
            {"Japanese", "Japonyas"},           ' 日语
            {"Georgian", "Georgian"},        ' 格鲁吉亚语
            {"Kazakh", "Kazakha"},             ' 哈萨克语
            {"Khmer", "Khmera"},            ' 高棉语
            {"Kannada", "Kannada"},          ' 卡纳达语
            {"Korean", "Koreyan"},             ' 韩语
            {"Lao", "Lao"},               ' 老挝语
            {"Lithuanian", "Lituani"},      ' 立陶宛语
            {"Latvian", "Letonya"},       ' 拉脱维亚语
            {"Maori", "Zêna Māori"},             ' 毛利语
            {"Macedonian", "Makedonia"},   ' 马其顿语
            {"Marathi", "Marati"},          ' 马拉地语
            {"Malay", "Malay"},              ' 马来语
            {"Maltese", "Maltê"},            ' 马耳他语
            {"Burmese", "Burmase"},          ' 缅甸语
            {"Nepali", "Nepali"},             ' 尼泊尔语
            {"Dutch", "Dutchi"},               ' 荷兰语
            {"Norwegian", "Norvegi"},            ' 挪威语
            {"Punjabi", "Punjabi"},           ' 旁遮普语
            {"Polish", "Poloneya"},               ' 波兰语
            {"Pashto", "Pashto"},             ' 普什图语
            {"Portuguese", "Portugesa"},        ' 葡萄牙语
            {"Romanian", "RumaniyaName"},       ' 罗马尼亚语
            {"Russian", "Rusiya"},               ' 俄语
            {"Slovak", "Slovaka"},               ' 斯洛伐克语
            {"Slovenian", "Slovenia"},         ' 斯洛文尼亚语
            {"Somali", "Somaliya zuwanî"},             ' 索马里语
            {"Albanian", "AlbanyaName"},         ' 阿尔巴尼亚语
            {"Swedish", "Suedî"},              ' 瑞典语
            {"Tamil", "Tamil"},               ' 泰米尔语
            {"Telugu", "TeluguName"},            ' 泰卢固语
            {"Thai", "Tayi Dîsa"}, ' 泰语
            {"Turkmen", "Turkmen"},              ' 土库曼语
            {"Turkish", "Turkisa"},             ' 土耳其语
            {"Tatar", "Tatar yena"},                ' 塔塔尔语
            {"Urdu", "Urdu"},               ' 乌尔都语
            {"Vietnamese", "Vietnamyas"},       ' 越南语
            {"Chinese", "Çinê"},                ' 简体中文
            {"Traditional Chinese", "Tradisyonal Çinyos"},      ' 繁体中文
            {"Zulu", "Zûl"},                ' 祖鲁语
            {"Akan", "Akana"},               ' 阿肯语
            {"Blin", "Zwana Birin"},                ' 比林语
            {"Western Frisian", "West Frissa"},    ' 西弗里斯语
            {"Manx", "Den Manx"},               ' 马恩语
            {"Interlingua", "Dîw"},        '国际语
            {"Kabyle", "Kabyle"},               ' 卡拜尔语
            {"Kurdish", "Kurda"},             ' 库尔德语
            {"Cornish", "Cornisha"},             '康沃尔语
            {"Kyrgyz", "KyrgyzName"},              ' 吉尔吉斯语
            {"Ganda", "Lugandan"},              '卢干达语
            {"Morisyen", "Mauritiya Kreole"},      ' 毛里求斯克里奥尔语
            {"Malagasy", "Malagasy"},        ' 马尔加什语
            {"Occitan", "Okcitan"},            ' 奥克语
            {"Papiamento", "Papiamentoo"},          ' 帕皮阿门托语
            {"Kirundi", "Karen"},             ' 克伦地语
            {"Shona", "Shona"},              ' 修纳语
            {"Tongan", "Tongan"},               ' 汤加语
            {"Tsonga", "Tsonga zuwane"},             ' 宗加语
            {"Tagalog", "Tagalog"},
            {"Bhojpuri", "Bhojpuri"},          ' 博杰普尔语
            {"Amharic", "Amharik"},          ' 阿姆哈拉语
            {"Sundanese", "Sundana"},          ' 巽他语
            {"Berber", "Berber yena"},             ' 柏柏尔语
            {"Maithili", "Zanê Maithili"},           ' 迈蒂利语
            {"Haitian Creole", "Kreole Haitin"},   ' 海地克里奥尔语
            {"Iloko", "Ilocano"},             ' 伊洛卡诺语
            {"Hiligaynon", "Hiligaynon"},      ' 希利盖农语
            {"Kongo", "Kongo zuwanî"},               ' 刚果语
            {"Waray", "Vare"},               ' 瓦雷语
            {"Achinese", "Acehnes"},           '亚齐语
            {"Umbundu", "Mbundu"},          ' 姆本杜语
            {"Zaza", "Zazaki"}            ' 扎扎其语
        }
        ' Gives the caller sole use of the table just built. Do not rely on the order in which its
        ' pairs are enumerated for display. The Dictionary type does not promise that enumeration
        ' follows the order of the initializer, so sort the keys or values explicitly if a list
        ' must be shown in a set order.
        Return NativeList
    End Function

#End Region 'Native

End Class
