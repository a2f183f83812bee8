Partial Friend Class AllLangNativeList


    ''' <summary>
    ''' Builds the Occitan table, mapping English language names to Occitan names. It has 101
    ''' entries, and the keys follow the same English names in the same order as the other lists in
    ''' this class. Each call builds and returns a new dictionary; nothing is cached, so every
    ''' caller pays the cost of all 101 Add calls.
    ''' </summary>
    Private Shared Function GetNativeList_oc() As Dictionary(Of String, String)
        ' The default string comparer is case-sensitive and ordinal. A lookup must match the
        ' English key exactly, including capitals and inner spaces: "traditional chinese" or
        ' "WesternFrisian" will not be found.
        Dim dicLanguages As New Dictionary(Of String, String)

        ' Dictionary.Add throws ArgumentException when the key already exists. A repeated English
        ' name anywhere in this list makes the whole function throw before it returns, so a new
        ' language must use a key not already present.
        dicLanguages.Add("Afrikaans", "AfrikaansName") '// 非洲语 – 中文名字是:非洲语

        dicLanguages.Add("Arabic", "Arabic") '// 阿拉伯语 – 中文名字是:阿拉伯语

        dicLanguages.Add("Azerbaijani", "Azerbaïn") '// 阿塞拜疆语 – 中文名字是:阿塞拜疆语

        dicLanguages.Add("Bulgarian", "BùlgaName") '// 保加利亚语 – 中文名字是:保加利亚语

        dicLanguages.Add("Bengali", "Bengali") '// 孟加拉语 – 中文名字是:孟加拉语

        dicLanguages.Add("Catalan", "CatalanName") '// 加泰隆尼亚语 – 中文名字是:加泰隆尼亚语

        dicLanguages.Add("Czech", "Chech") '// 捷克语 – 中文名字是:捷克语

        dicLanguages.Add("Welsh", "Welsc") '// 威尔士语 – 中文名字是:威尔士语

        dicLanguages.Add("Danish", "DanésName") '// 丹麦语 – 中文名字是:丹麦语

        dicLanguages.Add("German", "Alemania") '// 德语 – 中文名字是:德语

        dicLanguages.Add("English", "InglésName") '// 英语 – 中文名字是:英语

        dicLanguages.Add("Spanish", "EspanyolName") '// 西班牙语 – 中文名字是:西班牙语

        dicLanguages.Add("Estonian", "Estonian") '// 爱沙尼亚语 – 中文名字是:爱沙尼亚语

        dicLanguages.Add("Basque", "Basc") '// 巴斯克语 – 中文名字是:巴斯克语

        dicLanguages.Add("Persian", "Persa") '// 波斯语 – 中文名字是:波斯语

        dicLanguages.Add("Finnish", "Finnès") '// 芬兰语 – 中文名字是:芬兰语

        dicLanguages.Add("Filipino", "Filipina") '// 菲律宾语 – 中文名字是:菲律宾语

        dicLanguages.Add("French", "FrancésName") '// 法语 – 中文名字是:法语

        dicLanguages.Add("Irish", "Lenga irésName") '// 爱尔兰语 – 中文名字是:爱尔兰语

        dicLanguages.Add("Galician", "GalicName") '// 加利西亚语 – 中文名字是:加利西亚语

        dicLanguages.Add("Gujarati", "GujaratiName") '// 古吉拉特语 – 中文名字是:古吉拉特语

        dicLanguages.Add("Hebrew", "Ebreu") '// 希伯来语 – 中文名字是:希伯来语

        dicLanguages.Add("Hindi", "HindiName") '// 印地语 – 中文名字是:印地语

        dicLanguages.Add("Croatian", "Croatin") '// 克罗地亚语 – 中文名字是:克罗地亚语

        dicLanguages.Add("Hungarian", "Ungarès") '// 匈牙利语 – 中文名字是:匈牙利语

        dicLanguages.Add("Armenian", "Armenian") '// 亚美尼亚语 – 中文名字是:亚美尼亚语

        dicLanguages.Add("Indonesian", "IndonesianName") '// 印尼语 – 中文名字是:印尼语

        dicLanguages.Add("Icelandic", "IslandésName") '// 冰岛语 – 中文名字是:冰岛语

        dicLanguages.Add("Italian", "Italiana") '// 意大利语 – 中文名字是:意大利语

        dicLanguages.Add("Japanese", "JaponésName") '// 日语 – 中文名字是:日语

        dicLanguages.Add("Georgian", "Georgian") '// 格鲁吉亚语 – 中文名字是:格鲁吉亚语

        dicLanguages.Add("Kazakh", "Lenga kazakh") '// 哈萨克斯坦语 – 中文名字是:哈萨克斯坦语

        dicLanguages.Add("Khmer", "KhmerName") '// 高棉语 – 中文名字是:高棉语

        dicLanguages.Add("Kannada", "Kannada") '// 卡纳达语 – 中文名字是:卡纳达语

        dicLanguages.Add("Korean", "Corean") '// 韩语 – 中文名字是:韩语

        dicLanguages.Add("Lao", "Lenga Lao") '// 老挝语 – 中文名字是:老挝语

        dicLanguages.Add("Lithuanian", "Lituàn") '// 立陶宛语 – 中文名字是:立陶宛语

        dicLanguages.Add("Latvian", "LetonName") '// 拉脱维亚语 – 中文名字是:拉脱维亚语

        dicLanguages.Add("Maori", "Lenga maori") '// 毛利语 – 中文名字是:毛利语

        dicLanguages.Add("Macedonian", "Macedonèi") '// 马其顿语 – 中文名字是:马其顿语

        dicLanguages.Add("Marathi", "Marati") '// 马拉地语 – 中文名字是:马拉地语

        dicLanguages.Add("Malay", "Malaia") '// 马来语 – 中文名字是:马来语

        dicLanguages.Add("Maltese", "Maltès") '// 马耳他语 – 中文名字是:马耳他语

        dicLanguages.Add("Burmese", "Burmsa") '// 缅甸语 – 中文名字是:缅甸语

        dicLanguages.Add("Nepali", "Nepali") '// 尼泊尔语 – 中文名字是:尼泊尔语

        dicLanguages.Add("Dutch", "HolandésName") '// 荷兰语 – 中文名字是:荷兰语

        dicLanguages.Add("Norwegian", "Norùv") '// 挪威语 – 中文名字是:挪威语

        dicLanguages.Add("Punjabi", "PunjabiName") '// 旁遮普语 – 中文名字是:旁遮普语

        dicLanguages.Add("Polish", "Polonès") '// 波兰语 – 中文名字是:波兰语

        dicLanguages.Add("Pashto", "Pashto") '// 普什图语 – 中文名字是:普什图语

        dicLanguages.Add("Portuguese", "PortuguésName") '// 葡萄牙语 – 中文名字是:葡萄牙语

        dicLanguages.Add("Romanian", "Romanian") '// 罗马尼亚语 – 中文名字是:罗马尼亚语

        dicLanguages.Add("Russian", "RusName") '// 俄语 – 中文名字是:俄语

        dicLanguages.Add("Slovak", "Lenga eslovaca") '// 斯洛伐克语 – 中文名字是:斯洛伐克语

        dicLanguages.Add("Slovenian", "EsloveniaName") '// 斯洛文尼亚语 – 中文名字是:斯洛文尼亚语

        dicLanguages.Add("Somali", "Lenga somali") '// 索马里语 – 中文名字是:索马里语

        dicLanguages.Add("Albanian", "AlbanésName") '// 阿尔巴尼亚语 – 中文名字是:阿尔巴尼亚语

        dicLanguages.Add("Swedish", "SuedésName") '// 瑞典语 – 中文名字是:瑞典语

        dicLanguages.Add("Tamil", "TamilName") '// 泰米尔语 – 中文名字是:泰米尔语

        dicLanguages.Add("Telugu", "TeluguName") '// 泰卢固语 – 中文名字是:泰卢固语

        dicLanguages.Add("Thai", "Lenga tailanda") '// 泰语 – 中文名字是:泰语

        dicLanguages.Add("Turkmen", "Lenga Turkmen") '// 土库曼语 – 中文名字是:土库曼语

        dicLanguages.Add("Turkish", "Turcs") '// 土耳其语 – 中文名字是:土耳其语

        dicLanguages.Add("Tatar", "Lenga Tatar") '// 鞑靼语 – 中文名字是:鞑靼语

        dicLanguages.Add("Urdu", "Urdu") '// 乌尔都语 – 中文名字是:乌尔都语

        dicLanguages.Add("Vietnamese", "VietnameseName") '// 越南语 – 中文名字是:越南语

        dicLanguages.Add("Chinese", "ChinésName") '// 中文(简体) – 中文名字是:中文(简体)

        ' "Chinese" and "Traditional Chinese" are separate keys with separate values. Adding a
        ' further Chinese variant needs its own distinct English key, not a second "Chinese".
        dicLanguages.Add("Traditional Chinese", "Chinés tradicionalName") '// 中文(繁体) – 中文名字是:中文(繁体)

        dicLanguages.Add("Zulu", "Lenga ZuluName") '// 祖鲁语 – 中文名字是:祖鲁语

        dicLanguages.Add("Akan", "Lenga akan") '// Akan 语 – 中文名字是:Akan 语

        dicLanguages.Add("Blin", "Lenga birin") '// Blin 语 – 中文名字是:Blin 语

        ' This key holds a space. It must be written with exactly one space in every list, or the
        ' lists stop sharing the same key set.
        dicLanguages.Add("Western Frisian", "frison occidental") '// Western Frisian 语 – 中文名字是:Western Frisian 语

        dicLanguages.Add("Manx", "Lenga manesa") '// Manx 语 – 中文名字是:Manx 语

        dicLanguages.Add("Interlingua", "Lenga internacionala") '// Interlingua 语 – 中文名字是:Interlingua 语

        dicLanguages.Add("Kabyle", "cabila") '// Kabyle 语 – 中文名字是:Kabyle 语

        dicLanguages.Add("Kurdish", "QerdyName") '// 库尔德语 – 中文名字是:库尔德语

        dicLanguages.Add("Cornish", "CornishName") '// Cornish 语 – 中文名字是:Cornish 语

        dicLanguages.Add("Kyrgyz", "Lenga kirgiza") '// 吉尔吉斯语 – 中文名字是:吉尔吉斯语

        dicLanguages.Add("Ganda", "LugandaName")

        dicLanguages.Add("Morisyen", "Creole Mauritis") '// '莫里塞恩'

        dicLanguages.Add("Malagasy", "Malagasia") '// '马尔加什'

        ' Occitan is the table's own language, so this value is the name the table gives itself.
        dicLanguages.Add("Occitan", "Occitan") '// # Occitan

        dicLanguages.Add("Papiamento", "PapiamentoName") '// 'Papiamento'

        dicLanguages.Add("Kirundi", "Lenga Karen") '// '基隆迪 语'

        dicLanguages.Add("Shona", "Lenga Shona") '// '修纳 语'

        dicLanguages.Add("Tongan", "Tonganga") '// '汤加 语'

        dicLanguages.Add("Tsonga", "Lenga Tsonga") '// '聪加 语'

        dicLanguages.Add("Tagalog", "Tagalog") '// '塔加洛语'

        dicLanguages.Add("Bhojpuri", "Bhojpuria. kgm")

        dicLanguages.Add("Amharic", "Amharic") '// 阿姆哈拉语

        dicLanguages.Add("Sundanese", "Sundanèse") '// 巽他语

        dicLanguages.Add("Berber", "Lenga berber") '// 柏柏尔 语

        dicLanguages.Add("Maithili", "Lenga MaithiliName") '// 迈蒂利

        dicLanguages.Add("Haitian Creole", "HaitiName") '// 海地克里奥尔

        dicLanguages.Add("Iloko", "Lenga Ilocano") '// Llokano 语

        dicLanguages.Add("Hiligaynon", "Lenga Hiligaynon") '// 希利盖农

        dicLanguages.Add("Kongo", "Lenga Congo") '// 刚果 语

        dicLanguages.Add("Waray", "Variu lenga") '// Waray-Waray

        dicLanguages.Add("Achinese", "AcehneseName") '// 亚齐语

        dicLanguages.Add("Umbundu", "Lenga Mbundu") '// 翁本杜 语

        ' Zaza is the last entry in every list. A language added after it should go into all five
        ' functions, so a name found in one table is also found in the others.
        dicLanguages.Add("Zaza", "Zazaki")


        ' Callers get their own new instance, so changes a caller makes to it do not reach later
        ' calls.
        Return dicLanguages

    End Function

    ''' <summary>
    ''' Builds the Punjabi table. It uses the same 101 English keys in the same order as the Occitan
    ''' list, with values in Gurmukhi script.
    ''' </summary>
    Private Shared Function GetNativeList_pa() As Dictionary(Of String, String)
        ' The comparer is case-sensitive, as in the Occitan list, so keys must keep the same
        ' English spelling and capitals.
        Dim dicLanguages As New Dictionary(Of String, String)

        ' The values are non-Latin literals. The source file must keep a Unicode encoding when
        ' edited, or these strings are damaged when the file is compiled.
        dicLanguages.Add("Afrikaans", "ਅਫਰੀਕਾਨਸ") '// 非洲语 – 中文名字是:非洲语

        dicLanguages.Add("Arabic", "ਅਰਬੀName") '// 阿拉伯语 – 中文名字是:阿拉伯语

        dicLanguages.Add("Azerbaijani", "ਅਜ਼ਰਜਾਨੀ") '// 阿塞拜疆语 – 中文名字是:阿塞拜疆语

        dicLanguages.Add("Bulgarian", "ਬੁਲਗਾਰੀਆName") '// 保加利亚语 – 中文名字是:保加利亚语

        dicLanguages.Add("Bengali", "ਬੰਗਾਲੀName") '// 孟加拉语 – 中文名字是:孟加拉语

        dicLanguages.Add("Catalan", "ਕਾਟਾਲਾਨ") '// 加泰隆尼亚语 – 中文名字是:加泰隆尼亚语

        dicLanguages.Add("Czech", "ਚੈਕ") '// 捷克语 – 中文名字是:捷克语

        dicLanguages.Add("Welsh", "ਵੇਲਸ") '// 威尔士语 – 中文名字是:威尔士语

        dicLanguages.Add("Danish", "ਡੈਨਿਸ਼") '// 丹麦语 – 中文名字是:丹麦语

        dicLanguages.Add("German", "ਜਰਮਨ") '// 德语 – 中文名字是:德语

        dicLanguages.Add("English", "ਅੰਗਰੇਜ਼ੀName") '// 英语 – 中文名字是:英语

        dicLanguages.Add("Spanish", "ਸਪੇਨੀName") '// 西班牙语 – 中文名字是:西班牙语

        dicLanguages.Add("Estonian", "ਈਸਟੋਨੀ") '// 爱沙尼亚语 – 中文名字是:爱沙尼亚语

        dicLanguages.Add("Basque", "ਬਾਸਕ") '// 巴斯克语 – 中文名字是:巴斯克语

        dicLanguages.Add("Persian", "ਫ਼ਰਸੀ") '// 波斯语 – 中文名字是:波斯语

        dicLanguages.Add("Finnish", "ਫਿਨਿਸ਼") '// 芬兰语 – 中文名字是:芬兰语

        dicLanguages.Add("Filipino", "ਫਿਲਿਪੀਨੋName") '// 菲律宾语 – 中文名字是:菲律宾语

        dicLanguages.Add("French", "ਫਰੈਂਚ") '// 法语 – 中文名字是:法语

        dicLanguages.Add("Irish", "ਆਈਰਲੀਸ ਭਾਸ਼ਾName") '// 爱尔兰语 – 中文名字是:爱尔兰语

        dicLanguages.Add("Galician", "ਗਲੀਸੀਅਨ") '// 加利西亚语 – 中文名字是:加利西亚语

        dicLanguages.Add("Gujarati", "ਗੁਜਰਾਤੀName") '// 古吉拉特语 – 中文名字是:古吉拉特语

        dicLanguages.Add("Hebrew", "ਹੈਬਰਿਊ") '// 希伯来语 – 中文名字是:希伯来语

        dicLanguages.Add("Hindi", "ਹਿੰਦੀ") '// 印地语 – 中文名字是:印地语

        dicLanguages.Add("Croatian", "ਕ੍ਰੋਟੀਅਨ") '// 克罗地亚语 – 中文名字是:克罗地亚语

        dicLanguages.Add("Hungarian", "ਹੰਗਰੀਅਨ") '// 匈牙利语 – 中文名字是:匈牙利语

        dicLanguages.Add("Armenian", "ਅਰਮੀਨੀName") '// 亚美尼亚语 – 中文名字是:亚美尼亚语

        dicLanguages.Add("Indonesian", "ਇੰਡੋਨੀਆName") '// 印尼语 – 中文名字是:印尼语

        dicLanguages.Add("Icelandic", "ਆਈਸਲੈਂਡਿਕ") '// 冰岛语 – 中文名字是:冰岛语

        dicLanguages.Add("Italian", "ਇਟਾਲੂ") '// 意大利语 – 中文名字是:意大利语

        dicLanguages.Add("Japanese", "ਜਾਪਾਨName") '// 日语 – 中文名字是:日语

        dicLanguages.Add("Georgian", "ਜਾਰਜੀਆਈ") '// 格鲁吉亚语 – 中文名字是:格鲁吉亚语

        dicLanguages.Add("Kazakh", "ਕਜ਼ਾਖੀ ਭਾਸ਼ਾName") '// 哈萨克斯坦语 – 中文名字是:哈萨克斯坦语

        dicLanguages.Add("Khmer", "ਖਮੀਰName") '// 高棉语 – 中文名字是:高棉语

        dicLanguages.Add("Kannada", "ਕੰਨਡਾ") '// 卡纳达语 – 中文名字是:卡纳达语

        dicLanguages.Add("Korean", "ਕੋਰੀਆਈ") '// 韩语 – 中文名字是:韩语

        dicLanguages.Add("Lao", "ਲਾਓ ਭਾਸ਼ਾName") '// 老挝语 – 中文名字是:老挝语

        dicLanguages.Add("Lithuanian", "ਲੀਥੂਨੀਅਨName") '// 立陶宛语 – 中文名字是:立陶宛语

        dicLanguages.Add("Latvian", "ਲਾਟਵੀਅਨ") '// 拉脱维亚语 – 中文名字是:拉脱维亚语

        dicLanguages.Add("Maori", "ਮਾਓਰੀ ਭਾਸ਼ਾName") '// 毛利语 – 中文名字是:毛利语

        dicLanguages.Add("Macedonian", "ਮੈਸੋਡੋਨੀName") '// 马其顿语 – 中文名字是:马其顿语

        dicLanguages.Add("Marathi", "ਮਰਾਥੀ") '// 马拉地语 – 中文名字是:马拉地语

        dicLanguages.Add("Malay", "ਮਲਾਈ") '// 马来语 – 中文名字是:马来语

        dicLanguages.Add("Maltese", "ਮਾਲਟੀਸName") '// 马耳他语 – 中文名字是:马耳他语

        dicLanguages.Add("Burmese", "ਬਰਮੀ") '// 缅甸语 – 中文名字是:缅甸语

        dicLanguages.Add("Nepali", "ਨੇਪਾਲੀName") '// 尼泊尔语 – 中文名字是:尼泊尔语

        dicLanguages.Add("Dutch", "ਡੱਚ") '// 荷兰语 – 中文名字是:荷兰语

        dicLanguages.Add("Norwegian", "ਨਾਰਵੇਗੀਅਨ") '// 挪威语 – 中文名字是:挪威语

        ' Punjabi is the table's own language, so this value is the name the table gives itself.
        dicLanguages.Add("Punjabi", "ਪੰਜਾਬੀ") '// 旁遮普语 – 中文名字是:旁遮普语

        dicLanguages.Add("Polish", "ਪੋਲਿਸ਼") '// 波兰语 – 中文名字是:波兰语

        dicLanguages.Add("Pashto", "ਪਾਸ਼ਟੋ") '// 普什图语 – 中文名字是:普什图语

        dicLanguages.Add("Portuguese", "ਪੁਰਤਗਾਲੀName") '// 葡萄牙语 – 中文名字是:葡萄牙语

        dicLanguages.Add("Romanian", "ਰੋਮਾਨੀ") '// 罗马尼亚语 – 中文名字是:罗马尼亚语

        dicLanguages.Add("Russian", "ਰੂਸੀName") '// 俄语 – 中文名字是:俄语

        dicLanguages.Add("Slovak", "ਸਲੋਵਾਕੀ ਭਾਸ਼ਾName") '// 斯洛伐克语 – 中文名字是:斯洛伐克语

        dicLanguages.Add("Slovenian", "ਸਲੋਵੀਨੀਆਨ") '// 斯洛文尼亚语 – 中文名字是:斯洛文尼亚语

        dicLanguages.Add("Somali", "ਸੋਮਾਲੀ ਭਾਸ਼ਾName") '// 索马里语 – 中文名字是:索马里语

        dicLanguages.Add("Albanian", "ਅਲਬਾਨੀ") '// 阿尔巴尼亚语 – 中文名字是:阿尔巴尼亚语

        dicLanguages.Add("Swedish", "ਸਵੀਡਿਸ") '// 瑞典语 – 中文名字是:瑞典语

        dicLanguages.Add("Tamil", "ਤਾਮਿਲName") '// 泰米尔语 – 中文名字是:泰米尔语

        dicLanguages.Add("Telugu", "ਤੇਲੂਗੂ") '// 泰卢固语 – 中文名字是:泰卢固语

        dicLanguages.Add("Thai", "ਥਾਈ ਭਾਸ਼ਾName") '// 泰语 – 中文名字是:泰语

        dicLanguages.Add("Turkmen", "ਤੁਰਕਮਨ ਭਾਸ਼ਾName") '// 土库曼语 – 中文名字是:土库曼语

        dicLanguages.Add("Turkish", "ਤੁਰਕੀ") '// 土耳其语 – 中文名字是:土耳其语

        dicLanguages.Add("Tatar", "ਤਾਤਾਰ") '// 鞑靼语 – 中文名字是:鞑靼语

        dicLanguages.Add("Urdu", "ਉਰਡੂ") '// 乌尔都语 – 中文名字是:乌尔都语

        dicLanguages.Add("Vietnamese", "ਵਿਤਨਾਮੀ") '// 越南语 – 中文名字是:越南语

        dicLanguages.Add("Chinese", "ਚੀਨੀ") '// 中文(简体) – 中文名字是:中文(简体)

        dicLanguages.Add("Traditional Chinese", "ਪਾਰੀਅਲ ਚੀਨੀ") '// 中文(繁体) – 中文名字是:中文(繁体)

        dicLanguages.Add("Zulu", "ਜੂਲੂ ਭਾਸ਼ਾName") '// 祖鲁语 – 中文名字是:祖鲁语

        dicLanguages.Add("Akan", "ਅਕਾਨ ਬੋਲੀ") '// Akan 语 – 中文名字是:Akan 语

        dicLanguages.Add("Blin", "ਬੀਰੀਨ ਭਾਸ਼ਾName") '// Blin 语 – 中文名字是:Blin 语

        dicLanguages.Add("Western Frisian", "ਪੱਛਮੀ ਫਰੀਸੀਆName") '// Western Frisian 语 – 中文名字是:Western Frisian 语

        dicLanguages.Add("Manx", "ਮੈਕਸ ਭਾਸ਼ਾName") '// Manx 语 – 中文名字是:Manx 语

        dicLanguages.Add("Interlingua", "ਅੰਤਰਾਸ਼ੀ ਭਾਸ਼ਾName") '// Interlingua 语 – 中文名字是:Interlingua 语

        dicLanguages.Add("Kabyle", "ਕਬੀਲ") '// Kabyle 语 – 中文名字是:Kabyle 语

        dicLanguages.Add("Kurdish", "ਕੁਰਡੀ") '// 库尔德语 – 中文名字是:库尔德语

        dicLanguages.Add("Cornish", "ਕੋਰਨੀਸ") ' // Cornish 语 – 中文名字是:Cornish 语

        dicLanguages.Add("Kyrgyz", "ਕਿਰਗਿਜ਼ ਭਾਸ਼ਾName") '// 吉尔吉斯语 – 中文名字是:吉尔吉斯语

        dicLanguages.Add("Ganda", "ਲੂਗਾਂਡਾ") '// # Ganda

        dicLanguages.Add("Morisyen", "ਮੌਰੀਸੀਅਨ ਕ੍ਰੀਓਲ") '// # Morisyen

        dicLanguages.Add("Malagasy", "ਮਲਾਗਾਸੀ") '// # Malagasy

        dicLanguages.Add("Occitan", "ਓਕਸਟਾਨ") '// # Occitan

        dicLanguages.Add("Papiamento", "ਪਾਪਾਇਮੋਨੋ") '// # Papiamento

        ' This value contains parentheses. Any code that splits or parses display names on
        ' brackets will see them here.
        dicLanguages.Add("Kirundi", "ਕੈਰੀਨ ਭਾਸ਼ਾ (ਅੰਗ੍ਰੇਜ਼ੀ)") '// # Kirundi

        dicLanguages.Add("Shona", "ਸ਼ੋਨਾ ਭਾਸ਼ਾName") '// # Shona

        dicLanguages.Add("Tongan", "ਟੰਗਾਨ") '// # Tongan

        dicLanguages.Add("Tsonga", "ਟਸੰਗਾ ਭਾਸ਼ਾName") '// # Tsonga

        dicLanguages.Add("Tagalog", "ਟਾਗਲੋਗ") '// # Tagalog

        dicLanguages.Add("Bhojpuri", "ਭੋਪੁਰ") '// # Bhojpuri

        dicLanguages.Add("Amharic", "ਅਮਹਾਰਿਕ") '// # Amharic

        dicLanguages.Add("Sundanese", "ਸੂਨਾਨੀਸName") '// # Sundanese

        dicLanguages.Add("Berber", "ਬਰਬਰ ਭਾਸ਼ਾName") '// # Berber

        dicLanguages.Add("Maithili", "ਮਾਈਥਲੀ ਭਾਸ਼ਾName") '// # Maithili

        dicLanguages.Add("Haitian Creole", "ਹੈਟੀਨ ਕ੍ਰੀਓਲ") '// # Haitian Creole

        dicLanguages.Add("Iloko", "ਈਲੋਕਾਨੋ ਭਾਸ਼ਾName") '// # Iloko

        dicLanguages.Add("Hiligaynon", "ਹਿਲਗੀਨੋਨ ਭਾਸ਼ਾName") '// # Hiligaynon

        dicLanguages.Add("Kongo", "ਕੋੰਗਾ ਭਾਸ਼ਾName") '// # Kongo

        dicLanguages.Add("Waray", "ਵੇਰੀ") '// # Waray

        dicLanguages.Add("Achinese", "ਅਹੋਨੀ") '// # Achinese

        dicLanguages.Add("Umbundu", "ਮੰਡੂ ਭਾਸ਼ਾName") '// # Umbundu

        dicLanguages.Add("Zaza", "ਜਾਜ਼ਾਕੀ") '// # Zaza

        ' Each call returns a new dictionary, as the other builders do.
        Return dicLanguages

    End Function


    ''' <summary>
    ''' Builds the Papiamento table. It uses the same 101 English keys in the same order as the
    ''' other lists.
    ''' </summary>
    Private Shared Function GetNativeList_pap() As Dictionary(Of String, String)
        ' The comparer is case-sensitive. A duplicate key among the following Add calls throws
        ' ArgumentException and no table is returned.
        Dim dicLanguages As New Dictionary(Of String, String)

        dicLanguages.Add("Afrikaans", "Afrikaans") '// 非洲语 – 中文名字是:非洲语

        dicLanguages.Add("Arabic", "Arabe") '// 阿拉伯语 – 中文名字是:阿拉伯语

        dicLanguages.Add("Azerbaijani", "Azerbaijan") '// 阿塞拜疆语 – 中文名字是:阿塞拜疆语

        dicLanguages.Add("Bulgarian", "Bulgar") '// 保加利亚语 – 中文名字是:保加利亚语

        dicLanguages.Add("Bengali", "Bengalis") '// 孟加拉语 – 中文名字是:孟加拉语

        dicLanguages.Add("Catalan", "Katalan") '// 加泰隆尼亚语 – 中文名字是:加泰隆尼亚语

        dicLanguages.Add("Czech", "Cheko") '// 捷克语 – 中文名字是:捷克语

        dicLanguages.Add("Welsh", "Wels") '// 威尔士语 – 中文名字是:威尔士语

        dicLanguages.Add("Danish", "Danemas") '// 丹麦语 – 中文名字是:丹麦语

        ' The same value can appear in more than one table. Only keys must be unique; values may
        ' repeat across tables and even within one table.
        dicLanguages.Add("German", "Alemania") '// 德语 – 中文名字是:德语

        dicLanguages.Add("English", "Inglesa") '// 英语 – 中文名字是:英语

        dicLanguages.Add("Spanish", "Spañal") '// 西班牙语 – 中文名字是:西班牙语

        dicLanguages.Add("Estonian", "Estonia") '// 爱沙尼亚语 – 中文名字是:爱沙尼亚语

        dicLanguages.Add("Basque", "Bask") '// 巴斯克语 – 中文名字是:巴斯克语

        dicLanguages.Add("Persian", "Persian") '// 波斯语 – 中文名字是:波斯语

        dicLanguages.Add("Finnish", "Finlande") '// 芬兰语 – 中文名字是:芬兰语

        dicLanguages.Add("Filipino", "Filipino") '// 菲律宾语 – 中文名字是:菲律宾语

        dicLanguages.Add("French", "Fransia") '// 法语 – 中文名字是:法语

        dicLanguages.Add("Irish", "Idioma irlandes") '// 爱尔兰语 – 中文名字是:爱尔兰语

        dicLanguages.Add("Galician", "Galicis") '// 加利西亚语 – 中文名字是:加利西亚语

        dicLanguages.Add("Gujarati", "Gujarati") '// 古吉拉特语 – 中文名字是:古吉拉特语

        dicLanguages.Add("Hebrew", "Hebreo") '// 希伯来语 – 中文名字是:希伯来语

        dicLanguages.Add("Hindi", "Hindin") '// 印地语 – 中文名字是:印地语

        dicLanguages.Add("Croatian", "Croatio") '// 克罗地亚语 – 中文名字是:克罗地亚语

        dicLanguages.Add("Hungarian", "Hungaro") '// 匈牙利语 – 中文名字是:匈牙利语

        dicLanguages.Add("Armenian", "Armenian") '// 亚美尼亚语 – 中文名字是:亚美尼亚语

        dicLanguages.Add("Indonesian", "Indonesian") '// 印尼语 – 中文名字是:印尼语

        dicLanguages.Add("Icelandic", "Islandiso") '// 冰岛语 – 中文名字是:冰岛语

        dicLanguages.Add("Italian", "Italia") '// 意大利语 – 中文名字是:意大利语

        dicLanguages.Add("Japanese", "Hapones") '// 日语 – 中文名字是:日语

        dicLanguages.Add("Georgian", "Georgian") '// 格鲁吉亚语 – 中文名字是:格鲁吉亚语

        dicLanguages.Add("Kazakh", "Idioma kazake") '// 哈萨克斯坦语 – 中文名字是:哈萨克斯坦语

        dicLanguages.Add("Khmer", "Khmera") '// 高棉语 – 中文名字是:高棉语

        dicLanguages.Add("Kannada", "Kannadas") '// 卡纳达语 – 中文名字是:卡纳达语

        dicLanguages.Add("Korean", "Corea") '// 韩语 – 中文名字是:韩语

        dicLanguages.Add("Lao", "Idioma di Lao") '// 老挝语 – 中文名字是:老挝语

        dicLanguages.Add("Lithuanian", "Lituanio") '// 立陶宛语 – 中文名字是:立陶宛语

        dicLanguages.Add("Latvian", "Latvian") '// 拉脱维亚语 – 中文名字是:拉脱维亚语

        dicLanguages.Add("Maori", "Idioma maori") '// 毛利语 – 中文名字是:毛利语

        dicLanguages.Add("Macedonian", "Masedonia") '// 马其顿语 – 中文名字是:马其顿语

        dicLanguages.Add("Marathi", "Marati") '// 马拉地语 – 中文名字是:马拉地语

        dicLanguages.Add("Malay", "Malaia") '// 马来语 – 中文名字是:马来语

        dicLanguages.Add("Maltese", "Maltese") '// 马耳他语 – 中文名字是:马耳他语

        dicLanguages.Add("Burmese", "Burmas") '// 缅甸语 – 中文名字是:缅甸语

        dicLanguages.Add("Nepali", "Nepali") '// 尼泊尔语 – 中文名字是:尼泊尔语

        dicLanguages.Add("Dutch", "Dutcha") '// 荷兰语 – 中文名字是:荷兰语

        dicLanguages.Add("Norwegian", "Norwego") '// 挪威语 – 中文名字是:挪威语

        dicLanguages.Add("Punjabi", "Punjabio") '// 旁遮普语 – 中文名字是:旁遮普语

        dicLanguages.Add("Polish", "Polones") '// 波兰语 – 中文名字是:波兰语

        dicLanguages.Add("Pashto", "Pashto") '// 普什图语 – 中文名字是:普什图语

        dicLanguages.Add("Portuguese", "Portugueso") '// 葡萄牙语 – 中文名字是:葡萄牙语

        dicLanguages.Add("Romanian", "Rumaniso") '// 罗马尼亚语 – 中文名字是:罗马尼亚语

        dicLanguages.Add("Russian", "Ruso") '// 俄语 – 中文名字是:俄语

        dicLanguages.Add("Slovak", "Idioma eslovaka") '// 斯洛伐克语 – 中文名字是:斯洛伐克语

        dicLanguages.Add("Slovenian", "Sloveno") '// 斯洛文尼亚语 – 中文名字是:斯洛文尼亚语

        dicLanguages.Add("Somali", "Idioma Somalia") '// 索马里语 – 中文名字是:索马里语

        dicLanguages.Add("Albanian", "Albanio") '// 阿尔巴尼亚语 – 中文名字是:阿尔巴尼亚语

        dicLanguages.Add("Swedish", "Sueso") '// 瑞典语 – 中文名字是:瑞典语

        dicLanguages.Add("Tamil", "Tamil") '// 泰米尔语 – 中文名字是:泰米尔语

        dicLanguages.Add("Telugu", "Telugu") '// 泰卢固语 – 中文名字是:泰卢固语

        dicLanguages.Add("Thai", "Idioma tailande") '// 泰语 – 中文名字是:泰语

        dicLanguages.Add("Turkmen", "Idioma turmena") '// 土库曼语 – 中文名字是:土库曼语

        dicLanguages.Add("Turkish", "Turkis") '// 土耳其语 – 中文名字是:土耳其语

        dicLanguages.Add("Tatar", "Idioma Tatar") '// 鞑靼语 – 中文名字是:鞑靼语

        dicLanguages.Add("Urdu", "Urdu") '// 乌尔都语 – 中文名字是:乌尔都语

        dicLanguages.Add("Vietnamese", "Vietnameses") '// 越南语 – 中文名字是:越南语

        dicLanguages.Add("Chinese", "Chinos") '// 中文(简体) – 中文名字是:中文(简体)

        dicLanguages.Add("Traditional Chinese", "Chines Tradishonalo") '// 中文(繁体) – 中文名字是:中文(繁体)

        dicLanguages.Add("Zulu", "Luga") '// 祖鲁语 – 中文名字是:祖鲁语

        dicLanguages.Add("Akan", "Idioma akan") '// Akan 语 – 中文名字是:Akan 语

        dicLanguages.Add("Blin", "Idioma Birina") '// Blin 语 – 中文名字是:Blin 语

        dicLanguages.Add("Western Frisian", "West Frisiano") '// Western Frisian 语 – 中文名字是:Western Frisian 语

        dicLanguages.Add("Manx", "Idioma di Manx") '// Manx 语 – 中文名字是:Manx 语

        dicLanguages.Add("Interlingua", "Idioman") '// Interlingua 语 – 中文名字是:Interlingua 语

        dicLanguages.Add("Kabyle", "Kabéle") '// Kabyle 语 – 中文名字是:Kabyle 语

        dicLanguages.Add("Kurdish", "Kurdo") '// 库尔德语 – 中文名字是:库尔德语

        dicLanguages.Add("Cornish", "Kornis") '// Cornish 语 – 中文名字是:Cornish 语

        dicLanguages.Add("Kyrgyz", "Idioma kirgiz") '// 吉尔吉斯语 – 中文名字是:吉尔吉斯语

        dicLanguages.Add("Ganda", "Lugandan")

        dicLanguages.Add("Morisyen", "Kreol di Mauricio") '// 模里西奥纳 语 – 中文名字是:模里西奥纳 语

        dicLanguages.Add("Malagasy", "Malagasia") '// 马尔加西语 – 中文名字是:马尔加西语

        dicLanguages.Add("Occitan", "Occitan") '// # Occitan

        ' Papiamento is the table's own language, so this value is the name the table gives
        ' itself.
        dicLanguages.Add("Papiamento", "Papiamentoo") ' // 帕皮阿门塔语 – 中文名字是:帕皮阿门塔语

        dicLanguages.Add("Kirundi", "Idioma Karen") '// 基尔迪语 – 中文名字是:基尔迪语

        dicLanguages.Add("Shona", "Idioma Shona") '// 绍纳语 – 中文名字是:绍纳Shona 语

        dicLanguages.Add("Tongan", "Tongano") '// 汤加语 – 中文名字是:汤加语

        dicLanguages.Add("Tsonga", "Langa Tsonga") '// 聪加语 – 中文名字是:聪加语

        dicLanguages.Add("Tagalog", "Tagalog") '// 他加禄语 – 中文名字是:他加禄语

        dicLanguages.Add("Bhojpuri", "Bhojpuria") '// Bhojpuri 语 – 中文名字是:Bhojpuri 语

        dicLanguages.Add("Amharic", "Amharic") '// Amharic 语 – 中文名字是:Amharic 语

        dicLanguages.Add("Sundanese", "Sundane") '// Sundanese 语 – 中文名字是:Sundanese 语

        dicLanguages.Add("Berber", "Idioma berber") ' // Berber 语 – 中文名字是:Berber 语

        dicLanguages.Add("Maithili", "Idioma Maithilia") '// Maithili 语 – 中文名字是:Maithili 语

        dicLanguages.Add("Haitian Creole", "Kreol Haiti") ' // Haitian Creole 语 – 中文名字是:Haitian Creole 语

        dicLanguages.Add("Iloko", "Idiomano") ' // Iloko 语 – 中文名字是:Iloko 语

        dicLanguages.Add("Hiligaynon", "Idioma Hiligaynon") ' // Hiligaynon 语 – 中文名字是:Hiligaynon 语

        dicLanguages.Add("Kongo", "Idioma kongo") ' // Kongo 语 – 中文名字是:Kongo 语

        dicLanguages.Add("Waray", "Langu Vare") ' // Waray 语 – 中文名字是:Waray 语

        dicLanguages.Add("Achinese", "Acehne") ' // Achinese 语 – 中文名字是:Achinese 语

        dicLanguages.Add("Umbundu", "Idioma Mbundu") ' // Umbundu 语 – 中文名字是:Umbundu 语

        ' Keep Zaza as the closing entry, matching the other lists, so their order stays aligned.
        dicLanguages.Add("Zaza", "Zazaki")

        ' Each call returns a new dictionary, as the other builders do.
        Return dicLanguages

    End Function

    ''' <summary>
    ''' Builds the Polish table. It uses the same 101 English keys in the same order as the other
    ''' lists. The first 79 Add calls have no blank lines between them; layout does not affect the
    ''' result.
    ''' </summary>
    Private Shared Function GetNativeList_pl() As Dictionary(Of String, String)






        ' The type arguments continue on the next line through implicit line continuation after
        ' the comma. Breaking the line anywhere else would need an explicit continuation.
        Dim dicLanguages As New Dictionary(Of String,
        String)

        ' Polish values keep letters with diacritics, such as ł, ż and ń. Like the non-Latin
        ' lists, they need a Unicode source encoding to survive edits.
        dicLanguages.Add("Afrikaans", "afrykanerski") '// 非洲语 – 中文名字是:非洲语
        dicLanguages.Add("Arabic", "arabski") '// 阿拉伯语 – 中文名字是:阿拉伯语
        ' Value capitalisation is not consistent and lookups never touch it. Only the English keys
        ' must keep exact case.
        dicLanguages.Add("Azerbaijani", "Azerbejdżański") '// 阿塞拜疆语 – 中文名字是:阿塞拜疆语
        dicLanguages.Add("Bulgarian", "bułgarski") '// 保加利亚语 – 中文名字是:保加利亚语
        dicLanguages.Add("Bengali", "Bengalski") '// 孟加拉语 – 中文名字是:孟加拉语
        dicLanguages.Add("Catalan", "Kataloński") '// 加泰隆尼亚语 – 中文名字是:加泰隆尼亚语
        dicLanguages.Add("Czech", "czeski") '// 捷克语 – 中文名字是:捷克语
        dicLanguages.Add("Welsh", "Walijski") '// 威尔士语 – 中文名字是:威尔士语
        dicLanguages.Add("Danish", "duński") '// 丹麦语 – 中文名字是:丹麦语
        dicLanguages.Add("German", "Niemiecki") '// 德语 – 中文名字是:德语
        dicLanguages.Add("English", "Angielski") '// 英语 – 中文名字是:英语
        dicLanguages.Add("Spanish", "hiszpański") '// 西班牙语 – 中文名字是:西班牙语
        dicLanguages.Add("Estonian", "estonijski") '// 爱沙尼亚语 – 中文名字是:爱沙尼亚语
        dicLanguages.Add("Basque", "Baskijski") ' // 巴斯克语 – 中文名字是:巴斯克语
        dicLanguages.Add("Persian", "perski") ' // 波斯语 – 中文名字是:波斯语
        dicLanguages.Add("Finnish", "Fiński") '// 芬兰语 – 中文名字是:芬兰语
        dicLanguages.Add("Filipino", "Filipiński") '// 菲律宾语 – 中文名字是:菲律宾语
        dicLanguages.Add("French", "Francuski") '// 法语 – 中文名字是:法语
        dicLanguages.Add("Irish", "język irlandzki") '// 爱尔兰语 – 中文名字是:爱尔兰语
        dicLanguages.Add("Galician", "galego") ' // 加利西亚语 – 中文名字是:加利西亚语
        dicLanguages.Add("Gujarati", "Gudżarati") '// 古吉拉特语 – 中文名字是:古吉拉特语
        dicLanguages.Add("Hebrew", "hebrajski") '// 希伯来语 – 中文名字是:希伯来语
        dicLanguages.Add("Hindi", "Hindi") ' // 印地语 – 中文名字是:印地语
        dicLanguages.Add("Croatian", "chorwacki") ' // 克罗地亚语 – 中文名字是:克罗地亚语
        dicLanguages.Add("Hungarian", "węgierski") ' // 匈牙利语 – 中文名字是:匈牙利语
        dicLanguages.Add("Armenian", "armenianin") ' // 亚美尼亚语 – 中文名字是:亚美尼亚语
        dicLanguages.Add("Indonesian", "indonezyjski") ' // 印尼语 – 中文名字是:印尼语
        dicLanguages.Add("Icelandic", "Islandzki") ' // 冰岛语 – 中文名字是:冰岛语
        dicLanguages.Add("Italian", "Włoski") ' // 意大利语 – 中文名字是:意大利语
        dicLanguages.Add("Japanese", "japoński") ' // 日语 – 中文名字是:日语
        dicLanguages.Add("Georgian", "gruziński") ' // 格鲁吉亚语 – 中文名字是:格鲁吉亚语
        dicLanguages.Add("Kazakh", "język kazachski") ' // 哈萨克斯坦语 – 中文名字是:哈萨克斯坦语
        dicLanguages.Add("Khmer", "Khmerski") ' // 高棉语 – 中文名字是:高棉语
        dicLanguages.Add("Kannada", "kanareński") ' // 卡纳达语 – 中文名字是:卡纳达语
        dicLanguages.Add("Korean", "koreański") ' // 韩语 – 中文名字是:韩语
        dicLanguages.Add("Lao", "język laotański") ' // 老挝语 – 中文名字是:老挝语
        dicLanguages.Add("Lithuanian", "litewski") ' //立陶宛语 – 中文名字是:立陶宛语
        dicLanguages.Add("Latvian", "Łotewski") ' // 拉脱维亚语 – 中文名字是:拉脱维亚语
        dicLanguages.Add("Maori", "język maoryski") ' // 毛利语 – 中文名字是:毛利语
        dicLanguages.Add("Macedonian", "macedoński") ' // 马其顿语 – 中文名字是:马其顿语
        dicLanguages.Add("Marathi", "marathińskie") ' // 马拉地语 – 中文名字是:马拉地语
        dicLanguages.Add("Malay", "Malezyjski") ' // 马来语 – 中文名字是:马来语
        dicLanguages.Add("Maltese", "maltański") ' // 马耳他语 – 中文名字是:马耳他语
        dicLanguages.Add("Burmese", "Birmański") '// 缅甸语 – 中文名字是:缅甸语
        dicLanguages.Add("Nepali", "nepalski") ' // 尼泊尔语 – 中文名字是:尼泊尔语
        dicLanguages.Add("Dutch", "Holenderski") '// 荷兰语 – 中文名字是:荷兰语
        dicLanguages.Add("Norwegian", "norweski") '// 挪威语 – 中文名字是:挪威语
        dicLanguages.Add("Punjabi", "pendżabski") '//旁遮普语 – 中文名字是:旁遮普语
        ' Polish is the table's own language, so this value is the name the table gives itself.
        dicLanguages.Add("Polish", "polski") '// 波兰语 – 中文名字是:波兰语
        dicLanguages.Add("Pashto", "paszto") '// 普什图语 – 中文名字是:普什图语
        dicLanguages.Add("Portuguese", "Portugalski") '// 葡萄牙语 – 中文名字是:葡萄牙语
        dicLanguages.Add("Romanian", "rumuński") '// 罗马尼亚语 – 中文名字是:罗马尼亚语
        dicLanguages.Add("Russian", "Rosyjski") '// 俄语 – 中文名字是:俄语
        dicLanguages.Add("Slovak", "język słowacki") '//斯洛伐克语 – 中文名字是:斯洛伐克语
        dicLanguages.Add("Slovenian", "słowencki") '// 斯洛文尼亚语 – 中文名字是:斯洛文尼亚语
        dicLanguages.Add("Somali", "język somalicki") '// 索马里语 – 中文名字是:索马里语
        dicLanguages.Add("Albanian", "albański") ' // 阿尔巴尼亚语 – 中文名字是:阿尔巴尼亚语
        dicLanguages.Add("Swedish", "szwedzki") ' // 瑞典语 – 中文名字是:瑞典语
        dicLanguages.Add("Tamil", "Tamilski") ' // 泰米尔语 – 中文名字是:泰米尔语
        dicLanguages.Add("Telugu", "Telugu") ' // 泰卢固语 – 中文名字是:泰卢固语
        dicLanguages.Add("Thai", "język tajski") '// 泰语 – 中文名字是:泰语
        dicLanguages.Add("Turkmen", "język turkmeński") '// 土库曼语 – 中文名字是:土库曼语
        dicLanguages.Add("Turkish", "turecki") ' // 土耳其语 – 中文名字是:土耳其语
        dicLanguages.Add("Tatar", "język tatarski") '// 鞑靼语 – 中文名字是:鞑靼语
        dicLanguages.Add("Urdu", "Urdujęzyk urdu") '// 乌尔都语 – 中文名字是:乌尔都语
        dicLanguages.Add("Vietnamese", "Wietnamski") '// 越南语 – 中文名字是:越南语
        dicLanguages.Add("Chinese", "chiński") ' // 中文(简体) – 中文名字是:中文(简体)
        dicLanguages.Add("Traditional Chinese", "Tradycyjny chiński") '// 中文(繁体) – 中文名字是:中文(繁体)
        dicLanguages.Add("Zulu", "język zulu") '// 祖鲁语 – 中文名字是:祖鲁语
        dicLanguages.Add("Akan", "Język akan") '// Akan 语 – 中文名字是:Akan 语
        dicLanguages.Add("Blin", "Język birin") '// Blin 语 – 中文名字是:Blin 语
        dicLanguages.Add("Western Frisian", "frzyzjski zachodni") '// Western Frisian 语 – 中文名字是:Western Frisian 语
        dicLanguages.Add("Manx", "język manxcki") '// Manx 语 – 中文名字是:Manx 语
        dicLanguages.Add("Interlingua", "Język międzynarodowy") '// Interlingua 语 – 中文名字是:Interlingua 语
        dicLanguages.Add("Kabyle", "Kabylski") '// Kabyle 语 – 中文名字是:Kabyle 语
        dicLanguages.Add("Kurdish", "Kurdyjski") '// 库尔德语 – 中文名字是:库尔德语
        dicLanguages.Add("Cornish", "kornijski") ' // Cornish 语 – 中文名字是:Cornish 语
        dicLanguages.Add("Kyrgyz", "język kirgiski") ' // 吉尔吉斯语 – 中文名字是:吉尔吉斯语
        ' From here the entries are spaced by blank lines again. The key order still continues the
        ' shared sequence from Ganda to Zaza.
        dicLanguages.Add("Ganda", "luganda")

        dicLanguages.Add("Morisyen", "Kreolszczyzna maurytyjska")

        dicLanguages.Add("Malagasy", "malgaski")

        dicLanguages.Add("Occitan", "okcytański")

        dicLanguages.Add("Papiamento", "papiamentu") ' // 'Papiamento'

        dicLanguages.Add("Kirundi", "Język karencki")

        dicLanguages.Add("Shona", "język szona") '// 修纳 语

        dicLanguages.Add("Tongan", "tongański")

        dicLanguages.Add("Tsonga", "język tsonga")

        dicLanguages.Add("Tagalog", "Tagalog") ' // # Tagalog

        dicLanguages.Add("Bhojpuri", "Bhojpurijski")

        dicLanguages.Add("Amharic", "amharski") '// 阿姆哈拉语

        dicLanguages.Add("Sundanese", "sundajski") ' // # Sundanese

        dicLanguages.Add("Berber", "język berberski") ' // # 柏柏尔 语

        dicLanguages.Add("Maithili", "język maithili") ' // # Maithili

        dicLanguages.Add("Haitian Creole", "kreolski haitański") ' // # Haitian Creole

        dicLanguages.Add("Iloko", "Język ilokano")

        dicLanguages.Add("Hiligaynon", "język hiligaynon") ' // # Hiligaynon

        dicLanguages.Add("Kongo", "język kongijski") ' //	# Kongo

        dicLanguages.Add("Waray", "Język vare") ' //	# Waray

        dicLanguages.Add("Achinese", "acehski") ' //  # Achinese

        dicLanguages.Add("Umbundu", "język mbundu") ' // # Umbundu

        dicLanguages.Add("Zaza", "Zazaki")

        ' Each call returns a new dictionary, as the other builders do.
        Return dicLanguages

    End Function

    ''' <summary>
    ''' Builds the Pashto table. It uses the same 101 English keys in the same order as the other
    ''' lists, with values in Arabic script.
    ''' </summary>
    Private Shared Function GetNativeList_ps() As Dictionary(Of String, String)


        ' The type arguments continue on the next line through implicit line continuation after
        ' the comma.
        Dim dicLanguages As New Dictionary(Of String,
        String)

        ' These values are right-to-left Arabic-script literals. The file must keep a Unicode
        ' encoding, and editors may show the key and value of one Add call in a confusing visual
        ' order even though the code order is unchanged.
        dicLanguages.Add("Afrikaans", "افريکانس") '// 非洲语 – 中文名字是:非洲语

        dicLanguages.Add("Arabic", "عربي") '// 阿拉伯语 – 中文名字是:阿拉伯语

        dicLanguages.Add("Azerbaijani", "اربيزين") '// 阿塞拜疆语 – 中文名字是:阿塞拜疆语

        dicLanguages.Add("Bulgarian", "بلګريايي") '// 保加利亚语 – 中文名字是:保加利亚语

        dicLanguages.Add("Bengali", "بنګالي") '// 孟加拉语 – 中文名字是:孟加拉语

        dicLanguages.Add("Catalan", "کاټالن") '// 加泰隆尼亚语 – 中文名字是:加泰隆尼亚语

        dicLanguages.Add("Czech", "چېک") '// 捷克语 – 中文名字是:捷克语

        dicLanguages.Add("Welsh", "وېلش") '// 威尔士语 – 中文名字是:威尔士语

        dicLanguages.Add("Danish", "ډېنېش") '// 丹麦语 – 中文名字是:丹麦语

        dicLanguages.Add("German", "جرمن") '// 德语 – 中文名字是:德语

        dicLanguages.Add("English", "انګريزي") '// 英语 – 中文名字是:英语

        dicLanguages.Add("Spanish", "سپېنېش") '// 西班牙语 – 中文名字是:西班牙语

        dicLanguages.Add("Estonian", "اسټونياييName") '// 爱沙尼亚语 – 中文名字是:爱沙尼亚语

        dicLanguages.Add("Basque", "باسک") '// 巴斯克语 – 中文名字是:巴斯克语

        dicLanguages.Add("Persian", "فارسيي") '// 波斯语 – 中文名字是:波斯语

        dicLanguages.Add("Finnish", "فېنېش") '// 芬兰语 – 中文名字是:芬兰语

        dicLanguages.Add("Filipino", "فلېپينو") '// 菲律宾语 – 中文名字是:菲律宾语

        dicLanguages.Add("French", "فرېنچ") '// 法语 – 中文名字是:法语

        dicLanguages.Add("Irish", "ايرلندي ژبه") '// 爱尔兰语 – 中文名字是:爱尔兰语

        dicLanguages.Add("Galician", "ګاليشين") '// 加利西亚语 – 中文名字是:加利西亚语

        dicLanguages.Add("Gujarati", "ګجراتي") '// 古吉拉特语 – 中文名字是:古吉拉特语

        dicLanguages.Add("Hebrew", "هېبرو") '// 希伯来语 – 中文名字是:希伯来语

        dicLanguages.Add("Hindi", "هندي") '// 印地语 – 中文名字是:印地语

        dicLanguages.Add("Croatian", "کروټي") '// 克罗地亚语 – 中文名字是:克罗地亚语

        dicLanguages.Add("Hungarian", "هنګري") '// 匈牙利语 – 中文名字是:匈牙利语

        dicLanguages.Add("Armenian", "ارمنيName") '// 亚美尼亚语 – 中文名字是:亚美尼亚语

        dicLanguages.Add("Indonesian", "انډونياييName") '// 印尼语 – 中文名字是:印尼语

        dicLanguages.Add("Icelandic", "اېسلېنډي") '// 冰岛语 – 中文名字是:冰岛语

        dicLanguages.Add("Italian", "ايتاليايي") '// 意大利语 – 中文名字是:意大利语

        dicLanguages.Add("Japanese", "ژاپني") '// 日语 – 中文名字是:日语

        dicLanguages.Add("Georgian", "ګورجيني") '// 格鲁吉亚语 – 中文名字是:格鲁吉亚语

        dicLanguages.Add("Kazakh", "کزاکې ژبر") '// 哈萨克斯坦语 – 中文名字是:哈萨克斯坦语

        dicLanguages.Add("Khmer", "خمرName") '// 高棉语 – 中文名字是:高棉语

        dicLanguages.Add("Kannada", "کاناډا") '// 卡纳达语 – 中文名字是:卡纳达语

        dicLanguages.Add("Korean", "کوريايي") '// 韩语 – 中文名字是:韩语

        dicLanguages.Add("Lao", "لاو ژبه") '// 老挝语 – 中文名字是:老挝语

        dicLanguages.Add("Lithuanian", "لېټوانين") '// 立陶宛语 – 中文名字是:立陶宛语

        dicLanguages.Add("Latvian", "لېټوين") '// 拉脱维亚语 – 中文名字是:拉脱维亚语

        dicLanguages.Add("Maori", "موري ژبه") '// 毛利语 – 中文名字是:毛利语

        dicLanguages.Add("Macedonian", "مېسډونيان") '// 马其顿语 – 中文名字是:马其顿语

        dicLanguages.Add("Marathi", "مارتاي") ' // 马拉地语 – 中文名字是:马拉地语

        dicLanguages.Add("Malay", "مالي") '// 马来语 – 中文名字是:马来语

        dicLanguages.Add("Maltese", "مالټي") '// 马耳他语 – 中文名字是:马耳他语

        dicLanguages.Add("Burmese", "برميز") '// 缅甸语 – 中文名字是:缅甸语

        dicLanguages.Add("Nepali", "نېپالي") '// 尼泊尔语 – 中文名字是:尼泊尔语

        dicLanguages.Add("Dutch", "ډچ") ' // 荷兰语 – 中文名字是:荷兰语

        dicLanguages.Add("Norwegian", "ناروېژي") ' // 挪威语 – 中文名字是:挪威语

        dicLanguages.Add("Punjabi", "پنجنې") ' // 旁遮普语 – 中文名字是:旁遮普语

        dicLanguages.Add("Polish", "پولېش") ' // 波兰语 – 中文名字是:波兰语

        ' Pashto is the table's own language, so this value is the name the table gives itself.
        dicLanguages.Add("Pashto", "پوشټو") ' // 普什图语 – 中文名字是:普什图语

        dicLanguages.Add("Portuguese", "پورټګي") '// 葡萄牙语 – 中文名字是:葡萄牙语

        dicLanguages.Add("Romanian", "رومانيي") '// 罗马尼亚语 – 中文名字是:罗马尼亚语

        dicLanguages.Add("Russian", "رشين") '// 俄语 – 中文名字是:俄语

        dicLanguages.Add("Slovak", "سلواک ژبه") '// 斯洛伐克语 – 中文名字是:斯洛伐克语

        dicLanguages.Add("Slovenian", "سلوينياييName") '// 斯洛文尼亚语 – 中文名字是:斯洛文尼亚语

        dicLanguages.Add("Somali", "سومالي ژبه") '// 索马里语 – 中文名字是:索马里语

        dicLanguages.Add("Albanian", "الفبايين") '// 阿尔巴尼亚语 – 中文名字是:阿尔巴尼亚语

        dicLanguages.Add("Swedish", "سوېډېشي") '// 瑞典语 – 中文名字是:瑞典语

        dicLanguages.Add("Tamil", "تاميل") '// 泰米尔语 – 中文名字是:泰米尔语

        dicLanguages.Add("Telugu", "ټېلوګو") '// 泰卢固语 – 中文名字是:泰卢固语

        dicLanguages.Add("Thai", "تهايي ژبه") '// 泰语 – 中文名字是:泰语

        dicLanguages.Add("Turkmen", "ترکمن ژبه") '// 土库曼语 – 中文名字是:土库曼语

        dicLanguages.Add("Turkish", "ترکي") '// 土耳其语 – 中文名字是:土耳其语

        dicLanguages.Add("Tatar", "ټټاري") '// 鞑靼语 – 中文名字是:鞑靼语

        dicLanguages.Add("Urdu", "اورډو") '// 乌尔都语 – 中文名字是:乌尔都语

        dicLanguages.Add("Vietnamese", "وېټېنامي") '// 越南语 – 中文名字是:越南语

        dicLanguages.Add("Chinese", "چينايي") '// 中文(简体) – 中文名字是:中文(简体)

        dicLanguages.Add("Traditional Chinese", "هڅوبي چيني") ' // 中文(繁体) – 中文名字是:中文(繁体)

        dicLanguages.Add("Zulu", "زولو ژبه") ' // 祖鲁语 – 中文名字是:祖鲁语

        dicLanguages.Add("Akan", "اکان ژبه") ' // Akan 语 – 中文名字是:Akan 语

        dicLanguages.Add("Blin", "برين ژبه") ' // Blin 语 – 中文名字是:Blin 语

        dicLanguages.Add("Western Frisian", "لوېسټ فرېسين") '// Western Frisian 语 – 中文名字是:Western Frisian 语

        dicLanguages.Add("Manx", "منکس ژبه") '// Manx 语 – 中文名字是:Manx 语

        dicLanguages.Add("Interlingua", "نړۍ ژبه") ' // Interlingua 语 – 中文名字是:Interlingua 语

        dicLanguages.Add("Kabyle", "کېل") ' // Kabyle 语 – 中文名字是:Kabyle 语

        dicLanguages.Add("Kurdish", "کورديش") '// 库尔德语 – 中文名字是:库尔德语

        dicLanguages.Add("Cornish", "کورنېش") '// Cornish 语 – 中文名字是:Cornish 语

        dicLanguages.Add("Kyrgyz", "کيرجيز ژبد") '// 吉尔吉斯语 – 中文名字是:吉尔吉斯语

        dicLanguages.Add("Ganda", "لوګانډا")

        dicLanguages.Add("Morisyen", "موریشین کریول")

        dicLanguages.Add("Malagasy", "مالاګاسي")

        dicLanguages.Add("Occitan", "اکسټېن")

        ' This literal mixes characters from more than one script. Retyping it by hand can change
        ' the stored code points, even if it looks the same.
        dicLanguages.Add("Papiamento", "پاپېمېন্টو") ' // 'Papiamento'

        dicLanguages.Add("Kirundi", "کارن ژبه")

        dicLanguages.Add("Shona", "شونا ژبه") '// 修纳 语

        dicLanguages.Add("Tongan", "ټونګن")

        dicLanguages.Add("Tsonga", "ټسونګا ژبه")

        dicLanguages.Add("Tagalog", "ګلوونکی") ' // # Tagalog

        dicLanguages.Add("Bhojpuri", "بوګپوري")

        dicLanguages.Add("Amharic", "امهاري") '// 阿姆哈拉语

        dicLanguages.Add("Sundanese", "لنډنيس") ' // # Sundanese

        dicLanguages.Add("Berber", "برېبرې ژبه") ' // # 柏柏尔 语

        dicLanguages.Add("Maithili", "ميټېلي ژبه") ' // # Maithili

        dicLanguages.Add("Haitian Creole", "هېټي کريول") ' // # Haitian Creole

        dicLanguages.Add("Iloko", "ليکانو ژبه")

        dicLanguages.Add("Hiligaynon", "هيېګېنون ژبه") ' // # Hiligaynon

        dicLanguages.Add("Kongo", "کوګو ژبه") ' //	# Kongo

        dicLanguages.Add("Waray", "بدلون ژبه") ' //	# Waray

        dicLanguages.Add("Achinese", "اېچېنس") ' //  # Achinese

        dicLanguages.Add("Umbundu", "مبندو ژبه") ' // # Umbundu

        dicLanguages.Add("Zaza", "زېکسي")

        ' Each call returns a new dictionary, as the other builders do.
        Return dicLanguages

    End Function

End Class
