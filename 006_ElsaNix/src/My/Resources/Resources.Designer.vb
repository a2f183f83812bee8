Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "18.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend ReadOnly Property employee_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._81(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property forcetesting_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._95(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ImageResource333() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString149(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newmail_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._128(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property employee_32x323() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._83(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Progress_BlackDefault() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText073(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool008() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText025(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editname_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._75(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property apply_32x321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._25(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property customer_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._61(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editpagehf_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString019(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._164(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk41() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText194(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newcustomers_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._125(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property apply2_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText89(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool006() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._230(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editpagehf_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText142(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property opendoc_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._135(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk42_Png() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString084(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property reset_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText170(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._163(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property useinformula_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._239(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property AutoEnabledLocalizableImg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._28(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newdoc_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._126(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editname_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._74(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ImageResourceNumeric1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._09(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property close_16x164() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._52(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property clear_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._45(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property showproduct_32x322() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._208(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property exporttotxt_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._87(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property index_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._113(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property QtImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._160(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property actions_zoom() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._15(), resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Friend ReadOnly Property CertificateImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._39(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool003_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._226(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property apply2_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText30(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property replace_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText123(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property productcomparisons_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._149(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property next_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._129(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property close_16x163() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._51(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property opendoc_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._136(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property filterbyseries_pie_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._93(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property previous_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._145(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property youtu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString102(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property contentautoarrange_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._54(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property twitter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._236(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property properties_32x321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._159(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Mail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._119(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property importimage_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._111(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool004() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText94(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property replace_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText058(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property previous_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._146(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk22_Png() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._168(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property bo_employee() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._30(), resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Friend ReadOnly Property AddMuImg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._22(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property printstartdate_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText114(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property highlightactiveelements_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._104(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GermanImageResource() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._08(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property edit_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._70(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addfile_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._18(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Progress_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._151(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString108(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property save_16x163() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString128(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chartsshowlegend_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._42(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resetmodeldifferences_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText144(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property open_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._133(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk211() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._166(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property projectfile_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText087(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pieseries_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._141(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SyncImageB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._216(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._169(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pielabelsdatalabels2_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._140(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property forcetesting_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._96(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool001_0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._220(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chartshowcaptions_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._40(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property replace_32x322() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._191(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool003() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._225(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText132(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property find_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._94(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cancel_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._37(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property undo_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString209(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property verticalaxistitles_horizonlaltext_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._242(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property open_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._131(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property add_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._16(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool003_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._227(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property replace_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._188(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pagesetup_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._139(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property bofileattachment_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._32(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _Default() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._12(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property customer_32x321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._62(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._162(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property Re_101_Sk31_Png() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString033(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Ico_ali() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._107(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property deletegroupfooter_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText081(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property opendoc_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._137(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DSynType() As String
            Get
                Return ResourceManager.GetString(StringDecoder._67(), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property piestylepie_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._143(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property iconsettrafficlights3_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._110(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editwatermark_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._79(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property home_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._105(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property mailmerge_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._120(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ImageResource219() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._10(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool008_01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._234(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property showtestreport_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText35(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property instagram() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._117(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk41_Png() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString184(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property enableclustering_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText186(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk32_Png() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._173(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property indentdecrease_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._112(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property next_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._130(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property reset2_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._194(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property exporttotxt_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._88(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property employee_32x321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._82(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool001() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._219(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property open_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._134(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk22() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._167(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editcontact_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._71(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property build_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._33(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property facebook() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._91(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property refresh_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText076(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property emptytablerowseparator_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._85(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property search_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._202(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property save_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._200(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property String2() As String
            Get
                Return ResourceManager.GetString(StringDecoder._212(), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property employee_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._80(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property showproduct_32x3221() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._209(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property copy_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._57(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property reset_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._192(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property properties_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._157(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property groupfieldcollection_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._101(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool007() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._231(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property search_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._203(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property fullshoppingcart_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._99(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool007_01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._232(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property piestyledonut_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._142(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property build_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText192(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property refresh_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._182(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cancel_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString030(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property mswebprj1616() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._124(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property left_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._118(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property save_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString154(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CloseImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._53(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property edit_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._68(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property refresh_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._180(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Telegram() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._217(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property opendoc_16x163() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._138(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property groupheader_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._102(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property removeitem_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString037(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property newitem_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._127(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property home_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._106(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Progress_Black() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText100(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property moveup_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._122(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._170(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chartswitchrowcolumn_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._43(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property removepivotfield_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._185(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property richtext_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._197(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property add_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._17(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property refresh_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString073(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk21_Png() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._165(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property save_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText123(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property replace_32x321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText118(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addgroupheader_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._19(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property copy_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText181(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property index_32x322() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._116(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property replace_16x16__2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText196(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property about_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._14(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property barofpie_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._29(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ico_ten() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._109(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property customer_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._60(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property close_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._48(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property employee_32x326() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._84(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText095(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property about_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._13(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property String3() As String
            Get
                Return ResourceManager.GetString(StringDecoder.DecodeString136(), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property exporttoxls_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._89(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property open_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._132(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property test100() As String
            Get
                Return ResourceManager.GetString(StringDecoder._218(), resourceCulture)
            End Get
        End Property
        
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringDecoder._06(), GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        Friend ReadOnly Property DefaultImage16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._63(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property differentoddevenpages_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._66(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property additem_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._21(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property freezefirstcolumn_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText194(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property filterbyseries_chart_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString196(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ResFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._196(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Default1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._64(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property reading_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._179(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property useinformula_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._238(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Progress_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._150(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property contentautoarrange_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText79(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ico_baidu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._108(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UserConetn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._240(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property showproduct_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText057(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property fullshoppingcart_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._100(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property close_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString131(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addgroupheader_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._20(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property buy_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._35(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cancel_32x321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._38(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property showproduct_32x321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._207(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property hideproduct_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._103(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editpagehf_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._77(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property properties_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._156(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property clearformatting_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._47(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property String1() As String
            Get
                Return ResourceManager.GetString(StringDecoder._211(), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property clear_16x1611() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._46(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property close_16x162() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._50(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property index_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._114(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property apply_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodedText141(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property currency_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._59(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editcontact_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._72(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool0011() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._222(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SyncImageA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._215(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vb_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString172(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool005() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._229(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property bo_kpi_definition() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._31(), resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
        
        Friend ReadOnly Property Tool0010() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._221(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property mswebprj_036() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._123(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property properties_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._158(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property editingmergeandcentercells_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._73(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property exporttoxls_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText77(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ImageResource10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._07(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property clear_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeString129(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property show_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._205(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Re_101_Sk4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._174(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool002_01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._224(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property index_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._115(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property projectfile_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._155(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property movedown_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._121(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property edit_16x161() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._69(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Process() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._148(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property previous_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._144(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property apply_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._23(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property formatastable_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._97(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Tool002() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._223(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property selectlabelspivottable_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._204(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property String4() As String
            Get
                Return ResourceManager.GetString(StringDecoder._214(), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Tool009() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder.DecodeText173(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property csharp_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._58(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chartsshowlegend_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringDecoder._41(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
