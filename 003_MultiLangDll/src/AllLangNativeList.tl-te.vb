' Builds five lookup tables, each mapping an English language name to a display name for that
' language in one particular list, such as Thai script in GetNativeList_th or Telugu script in
' GetNativeList_te. Each Private Shared function creates a new Dictionary(Of String, String),
' makes one Add call per entry with the same 101 English keys in the same order, and returns the
' dictionary. The functions share no state and nothing is cached, so calls can happen in any order
' and each returns an independent object. Only code inside AllLangNativeList can call them.
Partial Class AllLangNativeList

	''' <summary>
	''' Returns a new dictionary whose values are the tl names, mostly Latin-script forms such as
	''' "Inglese" for "English" or phrases like "Wikang Irish". Each call runs all 101 Add calls
	''' again. A caller that edits the result does not change what the next call returns.
	''' </summary>
	Private Shared Function GetNativeList_tl() As Dictionary(Of String, String)
		' This dictionary is created without a comparer, so keys match with the default ordinal,
		' case-sensitive string comparison. z("English") finds "Inglese". "english" and "English "
		' with a trailing space are not keys: indexing with them throws KeyNotFoundException, and
		' TryGetValue returns False.
		Dim z As New Dictionary(Of String, String)
		' Every entry uses Add rather than the indexer, so a second line with an existing key
		' throws ArgumentException there and the function never returns; the indexer would
		' overwrite silently instead. Values are not checked, so a value may repeat or equal its
		' key, as "Afrikaans" does here.
		z.Add("Afrikaans", "Afrikaans")
		z.Add("Arabic", "Arabe") ' 阿拉伯语
		z.Add("Azerbaijani", "Azerbaijani") ' 阿塞拜疆语
		z.Add("Bulgarian", "Bulgarian") ' 保加利亚语
		z.Add("Bengali", "Bengali") ' 孟加拉语
		z.Add("Catalan", "Catalano") ' 加泰罗尼亚语
		z.Add("Czech", "Czecho") ' 捷克
		z.Add("Welsh", "Welsh") ' 威尔士语
		z.Add("Danish", "Denmarka") ' 丹麦语
		z.Add("German", "Alemanya") ' 德语
		z.Add("English", "Inglese") ' 英语
		z.Add("Spanish", "Espanyola") ' 西班牙语
		z.Add("Estonian", "Estonian") ' 爱沙尼亚文
		z.Add("Basque", "Basque") ' 巴斯克语
		z.Add("Persian", "Persian") ' 波斯
		z.Add("Finnish", "Finnisha") ' 芬兰文
		' "Filipino" and the later "Tagalog" are separate keys with separate values, "Pilipino"
		' and "Tagalog". A lookup for either name reaches only its own entry.
		z.Add("Filipino", "Pilipino") ' 菲律宾
		z.Add("French", "Pranses") ' 法文
		z.Add("Irish", "Wikang Irish") ' 爱尔兰语
		z.Add("Galician", "Galician") ' 加利西亚的
		z.Add("Gujarati", "Gujarati") ' 古吉拉特语
		z.Add("Hebrew", "Hebrew") ' 希伯来
		z.Add("Hindi", "Hindin") ' 现代印度语
		z.Add("Croatian", "Croatian") ' 克罗地亚
		z.Add("Hungarian", "Hungarian") ' 匈牙利
		z.Add("Armenian", "Armenian") ' 亚美尼亚语
		z.Add("Indonesian", "Indones") ' 印尼文
		z.Add("Icelandic", "Icelandic") ' 冰岛的
		z.Add("Italian", "Italyanon") ' 意大利语
		z.Add("Japanese", "Hapons") ' 日本
		z.Add("Georgian", "Georgian") ' 格鲁吉亚
		z.Add("Kazakh", "Wikang Kazakh") ' 哈萨克语
		z.Add("Khmer", "Khmero") ' 高棉语
		z.Add("Kannada", "Kannadas") ' 坎纳达语
		z.Add("Korean", "Korean") ' 朝鲜
		z.Add("Lao", "Wika ng Lao") ' 老挝人
		z.Add("Lithuanian", "Lithuanian") ' 立陶宛
		z.Add("Latvian", "Latvian") ' 拉脱维亚语
		z.Add("Maori", "Wika ng Māori") ' 毛利人
		z.Add("Macedonian", "Macedonian") ' 马其顿
		z.Add("Marathi", "Marathi") ' 马拉地
		z.Add("Malay", "Malaya") ' 马来语
		z.Add("Maltese", "Maltese") ' 马耳他
		z.Add("Burmese", "Burmese") ' 缅甸语
		z.Add("Nepali", "Nepali") ' 尼泊尔人
		z.Add("Dutch", "Olandes") ' 荷兰语
		z.Add("Norwegian", "Norwegiang") ' 挪威
		z.Add("Punjabi", "Punjabi") ' 旁遮普语
		z.Add("Polish", "Polish") ' 波兰
		z.Add("Pashto", "Pashto") ' 普什图语
		z.Add("Portuguese", "Portugesa") ' 葡萄牙语
		z.Add("Romanian", "Romanian") ' 罗马尼亚语
		z.Add("Russian", "Ruso") ' 俄语
		z.Add("Slovak", "Wikang Slovaka") ' 斯洛伐克语
		z.Add("Slovenian", "Slovenian") ' 斯洛文尼亚语
		z.Add("Somali", "Wikang Somalia") ' 索马里语
		z.Add("Albanian", "Albanian") ' 阿尔巴尼亚语
		z.Add("Swedish", "Suwekon") ' 瑞典
		z.Add("Tamil", "Tamil") ' 泰米尔
		z.Add("Telugu", "Telugu") ' 泰卢固语
		z.Add("Thai", "Wikang Thai") ' 泰国
		z.Add("Turkmen", "Wikang Turkmen") ' 土库曼
		z.Add("Turkish", "Turkey") ' 土耳其语
		z.Add("Tatar", "Wikang Tatar") ' 鞑靼
		z.Add("Urdu", "Urdu") ' 乌尔都语
		z.Add("Vietnamese", "Vietnameses") ' Vietnameses
		z.Add("Chinese", "Intsik") ' 汉语
		' The key contains a space and is distinct from "Chinese". Only the exact two-word string
		' "Traditional Chinese" reaches "Tradisyonal Intsik".
		z.Add("Traditional Chinese", "Tradisyonal Intsik") ' 中国传统的
		z.Add("Zulu", "Wikang Zulu") ' 祖鲁的
		z.Add("Akan", "wikang Akan") ' Akan族
		z.Add("Blin", "Wikang Birin")
		z.Add("Western Frisian", "Wikang West Frisian") ' 西弗里斯兰
		z.Add("Manx", "wikang Manx") ' 曼克斯岛人
		z.Add("Interlingua", "Internasyonal na wika") ' 国际语
		z.Add("Kabyle", "Kabyle") ' Kabyle的
		z.Add("Kurdish", "Kurdo") ' 库尔德人的
		z.Add("Cornish", "Cornishe") ' 康沃尔
		z.Add("Kyrgyz", "Wikang Kyrgyz")
		z.Add("Ganda", "Lugandad") ' 卢干达
		z.Add("Morisyen", "Mauritian Creole") ' 毛里求斯克里奥尔语
		z.Add("Malagasy", "Malagasy") ' 马拉加西语
		z.Add("Occitan", "Occitan") ' 奥西坦
		z.Add("Papiamento", "Papiamento") ' 帕皮阿门托语
		z.Add("Kirundi", "Wika ng Karen") ' kirundi语
		z.Add("Shona", "Wikang Shona") ' 修纳语言
		z.Add("Tongan", "Tongan") ' 汤加的
		z.Add("Tsonga", "Wikang Tsonga") ' 聪加语
		z.Add("Tagalog", "Tagalog") ' 他加禄人
		z.Add("Bhojpuri", "Bhojpuri") ' 博杰普尔语
		z.Add("Amharic", "Amharic") ' 阿姆哈拉
		z.Add("Sundanese", "Sundaneses") ' Sundaneses
		z.Add("Berber", "Berber") ' 柏柏尔语
		z.Add("Maithili", "Wikang Maithili") ' 迈蒂利语
		z.Add("Haitian Creole", "Haitian Creole") ' 混合的海地语
		z.Add("Iloko", "Wikang Ilocano") ' 伊洛卡诺语
		z.Add("Hiligaynon", "Wikang Hiligaynon") ' 希利盖农语
		z.Add("Kongo", "Wika ng kongo") ' 刚果语
		z.Add("Waray", "Vare wika")
		z.Add("Achinese", "Acehneses") ' 亚齐人
		z.Add("Umbundu", "Wika ng Mbundu") ' Umbundu语
		' This is the last of the 101 entries. The four sibling functions end with the same "Zaza"
		' key, and their keys line up in the same order. A language added only here would be found
		' in this list but not in the others.
		z.Add("Zaza", "Zazaki") ' 扎扎基（扎扎语）

		' Returns the filled dictionary with a Count of 101. The caller gets the only reference to
		' it.
		Return z
	End Function

	''' <summary>
	''' Builds the to list the same way as GetNativeList_tl and with the same keys; looking up
	''' "English" here yields "Pilitānia". Many values contain macrons and accented vowels. These
	''' come through correctly only if the source file is read with the right encoding at compile
	''' time.
	''' </summary>
	Private Shared Function GetNativeList_to() As Dictionary(Of String, String)
		Dim z As New Dictionary(Of String, String)
		' The value starts with the mark ‘ followed by a space, and both characters are stored as
		' part of the string. Any trimming, comparison or length a caller computes includes them.
		' The same leading mark appears in later values such as "‘ Alepiá" and "‘ Ītalí".
		z.Add("Afrikaans", "‘ Afilikanisi") ' 南非荷兰语
		z.Add("Arabic", "‘ Alepiá") ' 阿拉伯语
		z.Add("Azerbaijani", "‘ Asanitaniá") ' 阿塞拜疆语
		z.Add("Bulgarian", "Pululia") ' 保加利亚语
		z.Add("Bengali", "Penekali") ' 孟加拉语
		' The spaces around the hyphen are kept exactly as written. "Faka - Kalitane" and
		' "Faka-Kalitane" would be different strings to any comparison of values.
		z.Add("Catalan", "Faka - Kalitane") ' 加泰罗尼亚语
		z.Add("Czech", "Sekē") ' 捷克
		z.Add("Welsh", "Uelis") ' 威尔士语
		z.Add("Danish", "Tenini") ' 丹麦语
		z.Add("German", "Siamane") ' 德语
		z.Add("English", "Pilitānia") ' 英语
		z.Add("Spanish", "Sipeini") ' 西班牙语
		z.Add("Estonian", "Esitōnia") ' 爱沙尼亚文
		z.Add("Basque", "Peiki") ' 巴斯克语
		z.Add("Persian", "Pēsia") ' 波斯
		z.Add("Finnish", "Fakafinilani") ' 芬兰文
		z.Add("Filipino", "Filipanisi") ' 菲律宾
		z.Add("French", "Falanisē") ' 法文
		z.Add("Irish", "Lea ‘ Ailaní") ' 爱尔兰语
		z.Add("Galician", "Kalisitia") ' 加利西亚的
		z.Add("Gujarati", "Kuutalati") ' 古吉拉特语
		z.Add("Hebrew", "Hepelu") ' 希伯来
		z.Add("Hindi", "Tohí") ' 现代印度语
		z.Add("Croatian", "Kolōatia") ' 克罗地亚
		z.Add("Hungarian", "Hūnali") ' 匈牙利
		z.Add("Armenian", "‘ Amemania") ' 亚美尼亚语
		z.Add("Indonesian", "Indonitia") ' 印尼文
		z.Add("Icelandic", "‘ Isilane") ' 冰岛的
		z.Add("Italian", "‘ Ītalí") ' 意大利语
		z.Add("Japanese", "Faka - Siapani") ' 日本
		z.Add("Georgian", "Siōsiá") ' 格鲁吉亚
		z.Add("Kazakh", "Lea Kasakí") ' 哈萨克语
		z.Add("Khmer", "Khmea") ' 高棉语
		z.Add("Kannada", "Kaninale") ' 坎纳达语
		z.Add("Korean", "Kōlea") ' 朝鲜
		z.Add("Lao", "Lea Lao") ' 老挝人
		z.Add("Lithuanian", "Lituania") ' 立陶宛
		z.Add("Latvian", "Lativia") ' 拉脱维亚语
		z.Add("Maori", "Lea Māori") ' 毛利人
		z.Add("Macedonian", "Masitōnia") ' 马其顿
		z.Add("Marathi", "Malatí") ' 马拉地
		z.Add("Malay", "Mali") ' 马来语
		z.Add("Maltese", "Malití") ' 马耳他
		z.Add("Burmese", "Pumi") ' 缅甸语
		z.Add("Nepali", "Nepeli") ' 尼泊尔人
		z.Add("Dutch", "Hōlaní") ' 荷兰语
		z.Add("Norwegian", "Noaue") ' 挪威
		z.Add("Punjabi", "Punsiapi") ' 旁遮普语
		z.Add("Polish", "Pōlaní") ' 波兰
		z.Add("Pashto", "Pashto") ' 普什图语
		z.Add("Portuguese", "Potukali") ' 葡萄牙语
		z.Add("Romanian", "Lomania") ' 罗马尼亚语
		z.Add("Russian", "Lūsia") ' 俄语
		z.Add("Slovak", "Lea faka - Slovake") ' 斯洛伐克语
		z.Add("Slovenian", "Slovenia") ' 斯洛文尼亚语
		z.Add("Somali", "Lea Sōsalia") ' 索马里语
		z.Add("Albanian", "Faka‘alipikia") ' 阿尔巴尼亚语
		z.Add("Swedish", "Sēteni") ' 瑞典
		z.Add("Tamil", "Tamili") ' 泰米尔
		z.Add("Telugu", "Teluguu") ' 泰卢固语
		z.Add("Thai", "Lea Tailane") ' 泰国
		z.Add("Turkmen", "Lea Takemine") ' 土库曼
		z.Add("Turkish", "To‘aki") ' 土耳其语
		z.Add("Tatar", "Lea Tataa") ' 鞑靼
		z.Add("Urdu", "‘ Uulotu") ' 乌尔都语
		z.Add("Vietnamese", "Vietnami") ' Vietnameses
		z.Add("Chinese", "Faka - Saina") ' 汉语
		' This is the longest value in the list and contains both spaced hyphens and the ‘ mark.
		' Its key, like every key here, is plain English, so lookups never need the special
		' characters.
		z.Add("Traditional Chinese", "Faka - Siina Tu‘unga - Ha‘ia") ' 中国传统的
		z.Add("Zulu", "Lea Silulu") ' 祖鲁的
		z.Add("Akan", "Lea ‘ a e ‘ Akaní") ' Akan族
		z.Add("Blin", "Lea Birine")
		z.Add("Western Frisian", "Fisiani Hihifo") ' 西弗里斯兰
		z.Add("Manx", "Lea Manx") ' 曼克斯岛人
		z.Add("Interlingua", "Lea fakavaha‘apule") ' 国际语
		z.Add("Kabyle", "Kepile") ' Kabyle的
		z.Add("Kurdish", "Koti") ' 库尔德人的
		z.Add("Cornish", "Koninisi") ' 康沃尔
		z.Add("Kyrgyz", "Lea Keikilasi")
		z.Add("Ganda", "Lukana") ' 卢干达
		z.Add("Morisyen", "Kiloli Mauliti") ' 毛里求斯克里奥尔语
		z.Add("Malagasy", "Malakase") ' 马拉加西语
		z.Add("Occitan", "‘ Occitani") ' 奥西坦
		z.Add("Papiamento", "Papiento") ' 帕皮阿门托语
		z.Add("Kirundi", "Lea Karení") ' kirundi语
		z.Add("Shona", "Lea Shona") ' 修纳语言
		z.Add("Tongan", "Tongani") ' 汤加的
		z.Add("Tsonga", "Lea Tsonga") ' 聪加语
		z.Add("Tagalog", "Faka‘iloki") ' 他加禄人
		z.Add("Bhojpuri", "Bhojpuri") ' 博杰普尔语
		z.Add("Amharic", "Fakahatai") ' 阿姆哈拉
		z.Add("Sundanese", "Sunane") ' Sundaneses
		z.Add("Berber", "Lea Berberi") ' 柏柏尔语
		z.Add("Maithili", "Lea Maithilia") ' 迈蒂利语
		z.Add("Haitian Creole", "Kiliole ‘ Āití") ' 混合的海地语
		z.Add("Iloko", "Lea Ilokano") ' 伊洛卡诺语
		z.Add("Hiligaynon", "Lea Hiligaynono") ' 希利盖农语
		z.Add("Kongo", "Lea Kongo") ' 刚果语
		z.Add("Waray", "Lea Vare")
		z.Add("Achinese", "Acehnesen") ' 亚齐人
		z.Add("Umbundu", "Lea Mbundu") ' Umbundu语
		z.Add("Zaza", "Zazaki") ' 扎扎基（扎扎语）

		' Returns a fresh 101-entry dictionary, independent of the one GetNativeList_tl builds.
		Return z
	End Function

	''' <summary>
	''' Builds the tk list in the same key order as the two lists above. Examples: z("Turkish")
	''' gives "Türkçe" and z("Chinese") gives "Çinçe".
	''' </summary>
	Private Shared Function GetNativeList_tk() As Dictionary(Of String, String)
		Dim z As New Dictionary(Of String, String)
		' Values here use letters such as ç, ý and ä. .NET strings hold them as UTF-16 characters,
		' but encoding the result as ASCII would replace them with substitute characters.
		z.Add("Afrikaans", "Afrikança")
		z.Add("Arabic", "Arabça")
		z.Add("Azerbaijani", "Azerbaýanýyn")
		z.Add("Bulgarian", "Bulgarijaça")
		z.Add("Bengali", "Bengaly")
		z.Add("Catalan", "Katalan")
		z.Add("Czech", "Njiçe")
		z.Add("Welsh", "Walça")
		z.Add("Danish", "Dança")
		z.Add("German", "Almany")
		z.Add("English", "Ingilisti")
		z.Add("Spanish", "Ispançala")
		z.Add("Estonian", "Estoniçe")
		z.Add("Basque", "Bask")
		z.Add("Persian", "Harsça")
		z.Add("Finnish", "Finlandça")
		z.Add("Filipino", "Filipins")
		z.Add("French", "Fransupýça")
		z.Add("Irish", "İrliç dilil") ' 爱尔兰语
		z.Add("Galician", "Galisça") ' 加利西亚的
		z.Add("Gujarati", "Gujaratça") ' 古吉拉特语
		z.Add("Hebrew", "Ýähähi") ' 希伯来
		z.Add("Hindi", "Hindistani") ' 现代印度语
		z.Add("Croatian", "Korwatça") ' 克罗地亚
		z.Add("Hungarian", "Makarça") ' 匈牙利
		z.Add("Armenian", "Ermençe") ' 亚美尼亚语
		z.Add("Indonesian", "Indoneziçe") ' 印尼文
		z.Add("Icelandic", "Isländçe") ' 冰岛的
		z.Add("Italian", "Italiýa") ' 意大利语
		z.Add("Japanese", "Japonça") ' 日本
		z.Add("Georgian", "Georgiça") ' 格鲁吉亚
		z.Add("Kazakh", "Kazak dili") ' 哈萨克语
		z.Add("Khmer", "Khmeri") ' 高棉语
		z.Add("Kannada", "Kandaly") ' 坎纳达语
		z.Add("Korean", "Koreýa") ' 朝鲜
		z.Add("Lao", "Lao dile") ' 老挝人
		z.Add("Lithuanian", "Lithuuniçe") ' 立陶宛
		z.Add("Latvian", "Latviçe") ' 拉脱维亚语
		z.Add("Maori", "Dil") ' 毛利人
		z.Add("Macedonian", "Makedonia") ' 马其顿
		z.Add("Marathi", "Maraty") ' 马拉地
		z.Add("Malay", "Malaýça") ' 马来语
		z.Add("Maltese", "Maltya") ' 马耳他
		z.Add("Burmese", "Burmaça") ' 缅甸语
		z.Add("Nepali", "Nepalça") ' 尼泊尔人
		z.Add("Dutch", "Dutchy") ' 荷兰语
		z.Add("Norwegian", "Nörvezça") ' 挪威
		z.Add("Punjabi", "Panjab") ' 旁遮普语
		z.Add("Polish", "Polonjaça") ' 波兰
		z.Add("Pashto", "Pashto") ' 普什图语
		z.Add("Portuguese", "Portugalçe") ' 葡萄牙语
		z.Add("Romanian", "Rumaniaça") ' 罗马尼亚语
		z.Add("Russian", "Russiçe") ' 俄语
		z.Add("Slovak", "Slovaky dili") ' 斯洛伐克语
		z.Add("Slovenian", "Sloveneçe") ' 斯洛文尼亚语
		z.Add("Somali", "Somali dili") ' 索马里语
		z.Add("Albanian", "Albança") ' 阿尔巴尼亚语
		z.Add("Swedish", "Iswetçe") ' 瑞典
		z.Add("Tamil", "Tamil") ' 泰米尔
		z.Add("Telugu", "Telugug") ' 泰卢固语
		z.Add("Thai", "Tajý dili") ' 泰国
		z.Add("Turkmen", "Turkmen dilil") ' 土库曼
		z.Add("Turkish", "Türkçe") ' 土耳其语
		z.Add("Tatar", "Tartar dilil") ' 鞑靼
		z.Add("Urdu", "Urdu") ' 乌尔都语
		z.Add("Vietnamese", "Wýetnamça") ' Vietnameses
		z.Add("Chinese", "Çinçe") ' 汉语
		z.Add("Traditional Chinese", "Däpli Çinçe") ' 中国传统的
		z.Add("Zulu", "Zulu dile") ' 祖鲁的
		z.Add("Akan", "Akan dilil") ' Akan族
		z.Add("Blin", "Birin dile")
		z.Add("Western Frisian", "Orta Frisçe") ' 西弗里斯兰
		z.Add("Manx", "Manx dilil") ' 曼克斯岛人
		z.Add("Interlingua", "Badara dile") ' 国际语
		z.Add("Kabyle", "Kiýli") ' Kabyle的
		z.Add("Kurdish", "Kurdça") ' 库尔德人的
		z.Add("Cornish", "Korniz") ' 康沃尔
		z.Add("Kyrgyz", "Kirgis dilil")
		z.Add("Ganda", "Luganda") ' 卢干达
		z.Add("Morisyen", "Mawrisçe Kreoli") ' 毛里求斯克里奥尔语
		z.Add("Malagasy", "Malagasy") ' 马拉加西语
		z.Add("Occitan", "Oksitat") ' 奥西坦
		z.Add("Papiamento", "Papimenton") ' 帕皮阿门托语
		z.Add("Kirundi", "Karen dilin") ' kirundi语
		z.Add("Shona", "Shona dilil") ' 修纳语言
		z.Add("Tongan", "Tongan") ' 汤加的
		z.Add("Tsonga", "Tsonga dile") ' 聪加语
		z.Add("Tagalog", "Tagalog") ' 他加禄人
		z.Add("Bhojpuri", "Bhojpurii") ' 博杰普尔语
		z.Add("Amharic", "Amharçaça") ' 阿姆哈拉
		z.Add("Sundanese", "Satança") ' Sundaneses
		z.Add("Berber", "Berber dilil") ' 柏柏尔语
		z.Add("Maithili", "Maithili dili") ' 迈蒂利语
		z.Add("Haitian Creole", "Haýtkrioly") ' 混合的海地语
		z.Add("Iloko", "Ilokan dilin") ' 伊洛卡诺语
		z.Add("Hiligaynon", "Hiligaynon dilil") ' 希利盖农语
		z.Add("Kongo", "Kongo dile") ' 刚果语
		z.Add("Waray", "Dile")
		z.Add("Achinese", "Acehnez") ' 亚齐人
		z.Add("Umbundu", "Mbundu dile") ' Umbundu语
		z.Add("Zaza", "Zazaki") ' 扎扎基（扎扎语）

		' Returns the tk dictionary, rebuilt from scratch on every call like the others.
		Return z
	End Function

	''' <summary>
	''' Builds the th list, whose values are all written in Thai script and stored exactly as
	''' entered. The keys stay in English, so callers look entries up the same way as in the other
	''' lists.
	''' </summary>
	Private Shared Function GetNativeList_th() As Dictionary(Of String, String)
		Dim z As New Dictionary(Of String, String)
		' Thai text uses combining vowel and tone marks. A value's Length therefore counts UTF-16
		' code units, not visible characters, and cutting a value by Length can separate a mark
		' from its base letter.
		z.Add("Afrikaans", "ภาษาแอฟริกานส์")
		z.Add("Arabic", "ภาษาอาหรับ")
		z.Add("Azerbaijani", "ภาษาอาเซอร์ไบจาน")
		z.Add("Bulgarian", "ภาษาบัลแกเรีย")
		z.Add("Bengali", "ภาษาเบงกอล")
		z.Add("Catalan", "ภาษากาตาลา")
		z.Add("Czech", "ภาษาเช็ก")
		z.Add("Welsh", "ภาษาเวลส์")
		z.Add("Danish", "ภาษาเดนมาร์ก")
		z.Add("German", "ภาษาเยอรมัน")
		z.Add("English", "ภาษาอังกฤษ")
		z.Add("Spanish", "ภาษาสเปน")
		z.Add("Estonian", "ภาษาเอสโตเนีย")
		z.Add("Basque", "ภาษาบาสก์")
		z.Add("Persian", "ภาษาเปอร์เซีย")
		z.Add("Finnish", "ฟินแลนด์")
		z.Add("Filipino", "ภาษาฟิลิปปินส์")
		z.Add("French", "ภาษาฝรั่งเศส")
		z.Add("Irish", "ภาษาไอริช")
		z.Add("Galician", "ภาษากาลิเซีย")
		z.Add("Gujarati", "ภาษาคุชราต")
		z.Add("Hebrew", "ภาษาฮีบรู")
		z.Add("Hindi", "ภาษาฮินดี")
		z.Add("Croatian", "ภาษาโครเอเชีย")
		z.Add("Hungarian", "ภาษาฮังการี")
		z.Add("Armenian", "ภาษาอาร์มีเนีย")
		z.Add("Indonesian", "ภาษาอินโดนีเซีย")
		z.Add("Icelandic", "ภาษาไอซ์แลนด์")
		z.Add("Italian", "ภาษาอิตาลี")
		z.Add("Japanese", "ภาษาญี่ปุ่น")
		z.Add("Georgian", "ภาษาจอร์เจีย")
		z.Add("Kazakh", "ภาษาคาซัค")
		z.Add("Khmer", "ภาษาเขมร")
		z.Add("Kannada", "ภาษากันนาดา")
		z.Add("Korean", "ภาษาเกาหลี")
		z.Add("Lao", "ภาษาลาว")
		z.Add("Lithuanian", "ภาษาลิทัวเนีย")
		z.Add("Latvian", "ภาษาลัตเวีย")
		z.Add("Maori", "ภาษามาวรี")
		z.Add("Macedonian", "ภาษามาซิโดเนีย")
		z.Add("Marathi", "ภาษามราฐี")
		z.Add("Malay", "ภาษามลายู")
		z.Add("Maltese", "ภาษามอลตา")
		z.Add("Burmese", "ภาษาพม่า")
		z.Add("Nepali", "ภาษาเนปาล")
		z.Add("Dutch", "ภาษาดัตช์")
		z.Add("Norwegian", "นอร์เวย์")
		z.Add("Punjabi", "ภาษาปัญจาบี")
		z.Add("Polish", "ภาษาโปแลนด์")
		z.Add("Pashto", "ภาษาปัชโต")
		z.Add("Portuguese", "ภาษาโปรตุเกส")
		z.Add("Romanian", "ภาษาโรมาเนีย")
		z.Add("Russian", "ภาษารัสเซีย")
		z.Add("Slovak", "ภาษาสโลวัก")
		z.Add("Slovenian", "ภาษาสโลวีเนีย")
		z.Add("Somali", "ภาษาโซมาลี")
		z.Add("Albanian", "ภาษาแอลเบเนีย")
		z.Add("Swedish", "ภาษาสวีเดน")
		z.Add("Tamil", "ภาษาทมิฬ")
		z.Add("Telugu", "ภาษาเตลูกู")
		' Example: GetNativeList_th()("Thai") matches this key with the ordinal comparer and
		' returns "ภาษาไทย", even though the key itself is English.
		z.Add("Thai", "ภาษาไทย")
		z.Add("Turkmen", "ภาษาเติร์กเมน")
		z.Add("Turkish", "ภาษาตุรกี")
		z.Add("Tatar", "ภาษาตาตาร์")
		z.Add("Urdu", "ภาษาอูรดู")
		z.Add("Vietnamese", "ภาษาเวียดนาม")
		z.Add("Chinese", "ภาษาจีน")
		z.Add("Traditional Chinese", "ภาษาจีนตัวเต็ม")
		z.Add("Zulu", "ภาษาซูลู")
		z.Add("Akan", "ภาษาอาเคน")
		z.Add("Blin", "ภาษาบิลิน")
		z.Add("Western Frisian", "ภาษาฟรีเซียตะวันตก")
		z.Add("Manx", "ภาษามาร์น")
		z.Add("Interlingua", "ภาษาสากล")
		z.Add("Kabyle", "ภาษากาบิล")
		z.Add("Kurdish", "ภาษาเคิร์ด")
		z.Add("Cornish", "ภาษาคอร์นิช")
		z.Add("Kyrgyz", "ภาษาคีร์กีซ")
		z.Add("Ganda", "ภาษาลูกันดา")
		z.Add("Morisyen", "ภาษาครีโอลมอริเชียส")
		z.Add("Malagasy", "ภาษามาลากาซี")
		z.Add("Occitan", "ภาษาออกซิตัน")
		z.Add("Papiamento", "ภาษาปาร์ปิอาเมนโต")
		z.Add("Kirundi", "ภาษาคะเรน")
		z.Add("Shona", "ภาษาชูนา")
		z.Add("Tongan", "ภาษาตองงา")
		z.Add("Tsonga", "ภาษาฉงเจีย")
		z.Add("Tagalog", "ภาษาตากาล็อก")
		z.Add("Bhojpuri", "ภาษาโภชปุรี")
		z.Add("Amharic", "ภาษาอัมฮารา")
		z.Add("Sundanese", "ภาษาซุนดา")
		z.Add("Berber", "ภาษาเบอร์เบอร์")
		z.Add("Maithili", "ภาษามิติลี")
		z.Add("Haitian Creole", "ภาษาครีโอลเฮติ")
		z.Add("Iloko", "ภาษาอีโลกานาโว")
		z.Add("Hiligaynon", "ภาษาฮีลีไกโนน")
		z.Add("Kongo", "ภาษาคองโก")
		z.Add("Waray", "ภาษาวาเร่")
		z.Add("Achinese", "ภาษาอาเจะฮ์")
		z.Add("Umbundu", "ภาษามบุนดู")
		z.Add("Zaza", "ภาษาซาร์ซาร์")

		' Returns 101 entries, the same count and keys as the other four functions.
		Return z
	End Function

	''' <summary>
	''' Builds the te list, with values in Telugu script. Some values are two words separated by a
	''' space, such as "కజఖ్ భాష" for "Kazakh", while others are a single word, so the number of
	''' words in a value varies by entry.
	''' </summary>
	Private Shared Function GetNativeList_te() As Dictionary(Of String, String)
		Dim z As New Dictionary(Of String, String)
		' As in the Thai list, Telugu letters combine with vowel signs and viramas. Length and
		' character indexes count UTF-16 code units rather than visible letters.
		z.Add("Afrikaans", "ఆఫ్రికాన్స్")
		z.Add("Arabic", "అరబ్బీ")
		z.Add("Azerbaijani", "అజెరీ")
		z.Add("Bulgarian", "బల్గేరియన్‌")
		z.Add("Bengali", "బెంగాలీ")
		z.Add("Catalan", "కేటలన్")
		z.Add("Czech", "చెక్‌")
		z.Add("Welsh", "వెల్ష్")
		z.Add("Danish", "డేనిష్")
		z.Add("German", "జర్మన్")
		z.Add("English", "ఆంగ్లం")
		z.Add("Spanish", "స్పానిష్")
		z.Add("Estonian", "ఎస్టోనియన్")
		z.Add("Basque", "బాస్క్")
		z.Add("Persian", "ఫార్సీ")
		z.Add("Finnish", "ఫిన్నిష్")
		z.Add("Filipino", "ఫిలిప్పీనో")
		z.Add("French", "ఫ్రెంచ్")
		z.Add("Irish", "ఐరిష్ భాష")
		z.Add("Galician", "గాలీషియన్")
		z.Add("Gujarati", "గుజరాతీ")
		z.Add("Hebrew", "హీబ్రూ")
		z.Add("Hindi", "హిందీ")
		z.Add("Croatian", "క్రొయేషియన్")
		z.Add("Hungarian", "హంగేరియన్‌")
		z.Add("Armenian", "ఆర్మేనియన్")
		z.Add("Indonesian", "ఇండోనేషియన్‌")
		z.Add("Icelandic", "ఐస్లాండిక్")
		z.Add("Italian", "ఇటాలియన్")
		z.Add("Japanese", "జపనీస్")
		z.Add("Georgian", "జార్జియన్")
		z.Add("Kazakh", "కజఖ్ భాష")
		z.Add("Khmer", "ఖ్మేర్")
		z.Add("Kannada", "కన్నడం")
		z.Add("Korean", "కొరియన్‌")
		z.Add("Lao", "లావో భాష")
		z.Add("Lithuanian", "లిథువేనియన్")
		z.Add("Latvian", "లాట్వియన్")
		z.Add("Maori", "మావోరి భాష")
		z.Add("Macedonian", "మాసిడోనియన్")
		z.Add("Marathi", "మరాఠీ")
		z.Add("Malay", "మలయ్‌")
		z.Add("Maltese", "మాల్టీస్")
		z.Add("Burmese", "బర్మీస్")
		z.Add("Nepali", "నేపాలీ")
		z.Add("Dutch", "డచ్")
		z.Add("Norwegian", "నార్వేజియన్")
		z.Add("Punjabi", "పంజాబీ")
		z.Add("Polish", "పోలిష్‌")
		z.Add("Pashto", "పష్తో")
		z.Add("Portuguese", "పోర్చుగీస్")
		z.Add("Romanian", "రొమేనియన్")
		z.Add("Russian", "రష్యన్")
		z.Add("Slovak", "స్లోవాక్ భాష")
		z.Add("Slovenian", "స్లోవేనియన్")
		z.Add("Somali", "సోమాలి భాష")
		z.Add("Albanian", "అల్బేనియన్")
		z.Add("Swedish", "స్వీడిష్")
		z.Add("Tamil", "తమిళం")
		' Example: GetNativeList_te()("Telugu") returns "తెలుగు". GetNativeList_te()("telugu")
		' throws KeyNotFoundException because the lookup is case-sensitive.
		z.Add("Telugu", "తెలుగు")
		z.Add("Thai", "థాయ్ భాష")
		z.Add("Turkmen", "టర్క్మెన్ భాష")
		z.Add("Turkish", "టర్కిష్")
		z.Add("Tatar", "తాతర్ భాష")
		z.Add("Urdu", "ఉర్దూ")
		z.Add("Vietnamese", "వియత్నామీస్")
		z.Add("Chinese", "చైనీస్")
		z.Add("Traditional Chinese", "సంప్రదాయ చైనీస్")
		z.Add("Zulu", "జులు భాష")
		z.Add("Akan", "అకాన్ భాష")
		z.Add("Blin", "బిరిన్ భాష")
		z.Add("Western Frisian", "పశ్చిమ ఫ్రిజియన్")
		z.Add("Manx", "మ్యాన్క్స్ భాష")
		z.Add("Interlingua", "అంతర్జాతీయ భాష")
		z.Add("Kabyle", "కబైల్‌")
		z.Add("Kurdish", "కుర్దిష్")
		z.Add("Cornish", "కార్నిష్")
		z.Add("Kyrgyz", "కిర్గిజ్ భాష")
		z.Add("Ganda", "లుగాండా")
		z.Add("Morisyen", "మౌరిషియన్ క్రియోల్")
		z.Add("Malagasy", "మలగాసీ")
		z.Add("Occitan", "ఒక్సిటన్")
		z.Add("Papiamento", "పాపియామెంటో")
		z.Add("Kirundi", "కరేన్ భాష")
		z.Add("Shona", "షోనా భాష")
		z.Add("Tongan", "టోంగన్")
		z.Add("Tsonga", "ట్సోంగా భాష")
		z.Add("Tagalog", "టగలోగ్‌")
		z.Add("Bhojpuri", "భోజ్‌పురి")
		z.Add("Amharic", "అమ్హారిక్")
		z.Add("Sundanese", "సుందనీస్‌")
		z.Add("Berber", "బెర్బర్ భాష")
		z.Add("Maithili", "మైథిలీ భాష")
		z.Add("Haitian Creole", "హైతియన్ క్రియోల్")
		z.Add("Iloko", "ఇలోకానో భాష")
		z.Add("Hiligaynon", "హిలిగైనాన్ భాష")
		z.Add("Kongo", "కాంగో భాష")
		z.Add("Waray", "వరే భాష")
		z.Add("Achinese", "అచెనీస్‌")
		z.Add("Umbundu", "మ్బుండు భాష")
		' This final entry matches the last key of the other four lists, so all five end with
		' "Zaza", each with its own value.
		z.Add("Zaza", "జజాకీ")

		' The function keeps no reference to the new dictionary, so changes a caller makes to the
		' result stay with that caller.
		Return z
	End Function

End Class
