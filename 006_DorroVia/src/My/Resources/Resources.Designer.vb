Namespace My.Resources
    
    '''<summary>
    '''  用於查詢當地語系化字串等的強型別資源類別。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  傳回這個類別使用的快取的 ResourceManager 執行個體。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("EzTooL.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  覆寫目前執行緒的 CurrentUICulture 屬性，對象是所有
        '''  使用這個強型別資源類別的資源查閱。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _1_12_Upgrade() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_12_Upgrade", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1_13_Loadout() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1_13_Loadout", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1_15_Try_out() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1_15_Try out", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1_16_Exit() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1_16_Exit", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1_17_phone() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_17_phone", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1_4_Marketing() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1_4_Marketing", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _1_6_Date() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1_6_Date", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_1_Customer() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_1_Customer", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_11() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_11", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_2_Employee() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_2_Employee", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_3_Note() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_3_Note", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_4_Service() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_4_Service", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_5_Goods() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_5_Goods", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_6_Supplier() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_6_Supplier", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _2_7_Strategy() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2_7_Strategy", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _3_5() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("3_5", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _3_6() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("3_6", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_down() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_down", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_down1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_down1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_left() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_left", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_lift_down() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_lift-down", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_lift_down_0() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_lift-down_0", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_lift_up() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_lift-up", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_lift_up_0() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_lift-up_0", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_right() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_right", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_right_down() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_right-down", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_right_down_0() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_right-down_0", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_right_up() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_right-up", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_right_up_0() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_right-up_0", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_up() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_up", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Arrow_up1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Arrow_up1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _4_Good_day_B2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("4_Good day_B2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _5_Arrow_right() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("5_Arrow_right", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _6_Arrow_left() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("6_Arrow_left", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _6_Arrow_right() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("6_Arrow_right", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _6_Arrow_up() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("6_Arrow_up", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _7_26() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("7_26", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _7_27() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("7_27", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property a1150() As String
            Get
                Return ResourceManager.GetString("a1150", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1151() As String
            Get
                Return ResourceManager.GetString("a1151", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1152() As String
            Get
                Return ResourceManager.GetString("a1152", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1153() As String
            Get
                Return ResourceManager.GetString("a1153", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1154() As String
            Get
                Return ResourceManager.GetString("a1154", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1156() As String
            Get
                Return ResourceManager.GetString("a1156", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1163() As String
            Get
                Return ResourceManager.GetString("a1163", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1165() As String
            Get
                Return ResourceManager.GetString("a1165", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1166() As String
            Get
                Return ResourceManager.GetString("a1166", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1176() As String
            Get
                Return ResourceManager.GetString("a1176", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1182() As String
            Get
                Return ResourceManager.GetString("a1182", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1219() As String
            Get
                Return ResourceManager.GetString("a1219", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1220() As String
            Get
                Return ResourceManager.GetString("a1220", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1221() As String
            Get
                Return ResourceManager.GetString("a1221", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1222() As String
            Get
                Return ResourceManager.GetString("a1222", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1223() As String
            Get
                Return ResourceManager.GetString("a1223", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1224() As String
            Get
                Return ResourceManager.GetString("a1224", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1254() As String
            Get
                Return ResourceManager.GetString("a1254", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1292() As String
            Get
                Return ResourceManager.GetString("a1292", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1293() As String
            Get
                Return ResourceManager.GetString("a1293", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1294() As String
            Get
                Return ResourceManager.GetString("a1294", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1295() As String
            Get
                Return ResourceManager.GetString("a1295", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1297() As String
            Get
                Return ResourceManager.GetString("a1297", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1298() As String
            Get
                Return ResourceManager.GetString("a1298", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1351() As String
            Get
                Return ResourceManager.GetString("a1351", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1352() As String
            Get
                Return ResourceManager.GetString("a1352", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1417() As String
            Get
                Return ResourceManager.GetString("a1417", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1418() As String
            Get
                Return ResourceManager.GetString("a1418", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1419() As String
            Get
                Return ResourceManager.GetString("a1419", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1420() As String
            Get
                Return ResourceManager.GetString("a1420", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1421() As String
            Get
                Return ResourceManager.GetString("a1421", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1422() As String
            Get
                Return ResourceManager.GetString("a1422", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1423() As String
            Get
                Return ResourceManager.GetString("a1423", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1427() As String
            Get
                Return ResourceManager.GetString("a1427", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1428() As String
            Get
                Return ResourceManager.GetString("a1428", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1445() As String
            Get
                Return ResourceManager.GetString("a1445", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1454() As String
            Get
                Return ResourceManager.GetString("a1454", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1471() As String
            Get
                Return ResourceManager.GetString("a1471", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1510() As String
            Get
                Return ResourceManager.GetString("a1510", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1511() As String
            Get
                Return ResourceManager.GetString("a1511", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1512() As String
            Get
                Return ResourceManager.GetString("a1512", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1521() As String
            Get
                Return ResourceManager.GetString("a1521", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1595() As String
            Get
                Return ResourceManager.GetString("a1595", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property a1597() As String
            Get
                Return ResourceManager.GetString("a1597", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_45right() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow 45right", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_45right1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow 45right1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_45right11() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow 45right11", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_45right2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow 45right2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Badge_plus() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Badge_plus", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property BathDelete() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BathDelete", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property bg1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bg1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property black_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("black_icon", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property black_icon2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("black_icon2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property blue_icon01() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_icon01", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Box() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Box", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Button_1_2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_1_2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Button_home_1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_home_1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Button_home_2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_home_2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Button_home_3() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_home_3", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Button_home_4() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_home_4", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Button_home_5() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Button_home_5", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Calender_Month() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Calender_Month", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property clock_add() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("clock_add", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Cloud() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cloud", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Contacts() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Contacts", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Crate_Download() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Crate_Download", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Credit_card_2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Credit_card_2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Database() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Database", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DataIn() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DataIn", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DataOut() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DataOut", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Documents() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Documents", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property door_in() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("door_in", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Empty_document() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Empty_document", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Ez_Invtry() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ez_Invtry", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Ez_Invtry1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ez_Invtry1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property EZ116() As Global.System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ116", resourceCulture)
                Return CType(obj,Global.System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property EZ124() As Global.System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ124", resourceCulture)
                Return CType(obj,Global.System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property EZ148() As Global.System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ148", resourceCulture)
                Return CType(obj,Global.System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property EZ164() As Global.System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("EZ164", resourceCulture)
                Return CType(obj,Global.System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property facebook_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("facebook_icon", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property gMail() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gMail", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property gray_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gray_icon", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property green_icon2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("green_icon2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property icon_Pink2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("icon_Pink2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property IDAutomationHC39M() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("IDAutomationHC39M", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        Friend ReadOnly Property Lightbulb() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lightbulb", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property LogALL() As Global.System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("LogALL", resourceCulture)
                Return CType(obj,Global.System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property LOGO() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LOGO", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property momo_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("momo_icon", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Movies() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Movies", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Msg() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Msg", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Msgclose() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Msgclose", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Network_radar() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Network_radar", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property NotImages() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NotImages", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Orb_help() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Orb_help", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property page_white_stack() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("page_white_stack", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PageBG002() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PageBG002", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property paypal_S() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("paypal_S", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property paypal3() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("paypal3", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Pictures() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pictures", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property print() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("print", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Q2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Q2", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property QR1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QR1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property report_add() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report_add", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property report_delete() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report_delete", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property report_disk() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report_disk", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property report_edit() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report_edit", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property report_go() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report_go", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property report_magnify() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("report_magnify", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_first() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_first", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_last() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_last", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_next() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_next", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property resultset_previous() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("resultset_previous", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Safe_box() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Safe box", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Sale1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sale1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Sale1_16() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sale1_16", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Sale2_16() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sale2_16", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Sale3_16() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sale3_16", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Sale4_16() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sale4_16", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SET11() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SET11", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Shield() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shield", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Shop() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shop", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property shopee_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("shopee_icon", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Shopping_bag1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Shopping_bag1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property System() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("System", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property System_Display_2_icon1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("System-Display-2-icon1", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property System_monitoring() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("System monitoring", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property table_edit() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("table_edit", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TBB010() As String
            Get
                Return ResourceManager.GetString("TBB010", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB010L() As String
            Get
                Return ResourceManager.GetString("TBB010L", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB010Q() As String
            Get
                Return ResourceManager.GetString("TBB010Q", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB010T() As String
            Get
                Return ResourceManager.GetString("TBB010T", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011() As String
            Get
                Return ResourceManager.GetString("TBB011", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011GR() As String
            Get
                Return ResourceManager.GetString("TBB011GR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011L() As String
            Get
                Return ResourceManager.GetString("TBB011L", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011LGR() As String
            Get
                Return ResourceManager.GetString("TBB011LGR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011Q() As String
            Get
                Return ResourceManager.GetString("TBB011Q", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011R() As String
            Get
                Return ResourceManager.GetString("TBB011R", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011RGR() As String
            Get
                Return ResourceManager.GetString("TBB011RGR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011T() As String
            Get
                Return ResourceManager.GetString("TBB011T", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property TBB011TGR() As String
            Get
                Return ResourceManager.GetString("TBB011TGR", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property User() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("User", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property users_delete() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("users_delete", resourceCulture)
                Return CType(obj,Global.System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property x1000() As String
            Get
                Return ResourceManager.GetString("x1000", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1001() As String
            Get
                Return ResourceManager.GetString("x1001", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1002() As String
            Get
                Return ResourceManager.GetString("x1002", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1003() As String
            Get
                Return ResourceManager.GetString("x1003", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1004() As String
            Get
                Return ResourceManager.GetString("x1004", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1005() As String
            Get
                Return ResourceManager.GetString("x1005", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1006() As String
            Get
                Return ResourceManager.GetString("x1006", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1007() As String
            Get
                Return ResourceManager.GetString("x1007", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1008() As String
            Get
                Return ResourceManager.GetString("x1008", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1009() As String
            Get
                Return ResourceManager.GetString("x1009", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1010() As String
            Get
                Return ResourceManager.GetString("x1010", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1011() As String
            Get
                Return ResourceManager.GetString("x1011", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1012() As String
            Get
                Return ResourceManager.GetString("x1012", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1013() As String
            Get
                Return ResourceManager.GetString("x1013", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1014() As String
            Get
                Return ResourceManager.GetString("x1014", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1015() As String
            Get
                Return ResourceManager.GetString("x1015", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1016() As String
            Get
                Return ResourceManager.GetString("x1016", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1017() As String
            Get
                Return ResourceManager.GetString("x1017", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1018() As String
            Get
                Return ResourceManager.GetString("x1018", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1019() As String
            Get
                Return ResourceManager.GetString("x1019", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1020() As String
            Get
                Return ResourceManager.GetString("x1020", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1021() As String
            Get
                Return ResourceManager.GetString("x1021", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1022() As String
            Get
                Return ResourceManager.GetString("x1022", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1023() As String
            Get
                Return ResourceManager.GetString("x1023", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1024() As String
            Get
                Return ResourceManager.GetString("x1024", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1025() As String
            Get
                Return ResourceManager.GetString("x1025", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1026() As String
            Get
                Return ResourceManager.GetString("x1026", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1027() As String
            Get
                Return ResourceManager.GetString("x1027", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1028() As String
            Get
                Return ResourceManager.GetString("x1028", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1029() As String
            Get
                Return ResourceManager.GetString("x1029", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1030() As String
            Get
                Return ResourceManager.GetString("x1030", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1031() As String
            Get
                Return ResourceManager.GetString("x1031", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1032() As String
            Get
                Return ResourceManager.GetString("x1032", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1033() As String
            Get
                Return ResourceManager.GetString("x1033", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1034() As String
            Get
                Return ResourceManager.GetString("x1034", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1035() As String
            Get
                Return ResourceManager.GetString("x1035", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1036() As String
            Get
                Return ResourceManager.GetString("x1036", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1037() As String
            Get
                Return ResourceManager.GetString("x1037", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1038() As String
            Get
                Return ResourceManager.GetString("x1038", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1039() As String
            Get
                Return ResourceManager.GetString("x1039", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1040() As String
            Get
                Return ResourceManager.GetString("x1040", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1041() As String
            Get
                Return ResourceManager.GetString("x1041", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1042() As String
            Get
                Return ResourceManager.GetString("x1042", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1043() As String
            Get
                Return ResourceManager.GetString("x1043", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1044() As String
            Get
                Return ResourceManager.GetString("x1044", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1045() As String
            Get
                Return ResourceManager.GetString("x1045", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1046() As String
            Get
                Return ResourceManager.GetString("x1046", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1047() As String
            Get
                Return ResourceManager.GetString("x1047", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1048() As String
            Get
                Return ResourceManager.GetString("x1048", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1049() As String
            Get
                Return ResourceManager.GetString("x1049", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1050() As String
            Get
                Return ResourceManager.GetString("x1050", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1051() As String
            Get
                Return ResourceManager.GetString("x1051", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1052() As String
            Get
                Return ResourceManager.GetString("x1052", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1053() As String
            Get
                Return ResourceManager.GetString("x1053", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1054() As String
            Get
                Return ResourceManager.GetString("x1054", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1055() As String
            Get
                Return ResourceManager.GetString("x1055", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1056() As String
            Get
                Return ResourceManager.GetString("x1056", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1057() As String
            Get
                Return ResourceManager.GetString("x1057", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1058() As String
            Get
                Return ResourceManager.GetString("x1058", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1059() As String
            Get
                Return ResourceManager.GetString("x1059", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1060() As String
            Get
                Return ResourceManager.GetString("x1060", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1061() As String
            Get
                Return ResourceManager.GetString("x1061", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1062() As String
            Get
                Return ResourceManager.GetString("x1062", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1063() As String
            Get
                Return ResourceManager.GetString("x1063", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1064() As String
            Get
                Return ResourceManager.GetString("x1064", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1065() As String
            Get
                Return ResourceManager.GetString("x1065", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1066() As String
            Get
                Return ResourceManager.GetString("x1066", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1067() As String
            Get
                Return ResourceManager.GetString("x1067", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1068() As String
            Get
                Return ResourceManager.GetString("x1068", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1069() As String
            Get
                Return ResourceManager.GetString("x1069", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1070() As String
            Get
                Return ResourceManager.GetString("x1070", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1071() As String
            Get
                Return ResourceManager.GetString("x1071", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1072() As String
            Get
                Return ResourceManager.GetString("x1072", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1073() As String
            Get
                Return ResourceManager.GetString("x1073", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1074() As String
            Get
                Return ResourceManager.GetString("x1074", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1075() As String
            Get
                Return ResourceManager.GetString("x1075", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1076() As String
            Get
                Return ResourceManager.GetString("x1076", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1077() As String
            Get
                Return ResourceManager.GetString("x1077", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1078() As String
            Get
                Return ResourceManager.GetString("x1078", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1079() As String
            Get
                Return ResourceManager.GetString("x1079", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1080() As String
            Get
                Return ResourceManager.GetString("x1080", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1081() As String
            Get
                Return ResourceManager.GetString("x1081", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1082() As String
            Get
                Return ResourceManager.GetString("x1082", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1083() As String
            Get
                Return ResourceManager.GetString("x1083", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1084() As String
            Get
                Return ResourceManager.GetString("x1084", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1085() As String
            Get
                Return ResourceManager.GetString("x1085", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1086() As String
            Get
                Return ResourceManager.GetString("x1086", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1087() As String
            Get
                Return ResourceManager.GetString("x1087", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1088() As String
            Get
                Return ResourceManager.GetString("x1088", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1089() As String
            Get
                Return ResourceManager.GetString("x1089", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1090() As String
            Get
                Return ResourceManager.GetString("x1090", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1091() As String
            Get
                Return ResourceManager.GetString("x1091", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1092() As String
            Get
                Return ResourceManager.GetString("x1092", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1093() As String
            Get
                Return ResourceManager.GetString("x1093", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1094() As String
            Get
                Return ResourceManager.GetString("x1094", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1095() As String
            Get
                Return ResourceManager.GetString("x1095", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1096() As String
            Get
                Return ResourceManager.GetString("x1096", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1097() As String
            Get
                Return ResourceManager.GetString("x1097", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1098() As String
            Get
                Return ResourceManager.GetString("x1098", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1099() As String
            Get
                Return ResourceManager.GetString("x1099", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1100() As String
            Get
                Return ResourceManager.GetString("x1100", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1101() As String
            Get
                Return ResourceManager.GetString("x1101", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1102() As String
            Get
                Return ResourceManager.GetString("x1102", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1103() As String
            Get
                Return ResourceManager.GetString("x1103", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1104() As String
            Get
                Return ResourceManager.GetString("x1104", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1105() As String
            Get
                Return ResourceManager.GetString("x1105", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1106() As String
            Get
                Return ResourceManager.GetString("x1106", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1107() As String
            Get
                Return ResourceManager.GetString("x1107", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1108() As String
            Get
                Return ResourceManager.GetString("x1108", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1109() As String
            Get
                Return ResourceManager.GetString("x1109", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1110() As String
            Get
                Return ResourceManager.GetString("x1110", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1111() As String
            Get
                Return ResourceManager.GetString("x1111", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1112() As String
            Get
                Return ResourceManager.GetString("x1112", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1113() As String
            Get
                Return ResourceManager.GetString("x1113", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1114() As String
            Get
                Return ResourceManager.GetString("x1114", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property x1115() As String
            Get
                Return ResourceManager.GetString("x1115", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
