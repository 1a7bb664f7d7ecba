'------------------------------------------------------------------------------
' 厳密に型指定されたリソース クラス (My Project\Resources.resx の画像)
'------------------------------------------------------------------------------
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("caldelix.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_up"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_calc() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_calc"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_calc_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_calc_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_calc_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_calc_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_calc_op() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_calc_op"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_calc_op_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_calc_op_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_calc_op_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_calc_op_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_info"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_page_nav() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_page_nav"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_page_nav_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_page_nav_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_page_nav_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_page_nav_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_refresh"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_refresh_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_refresh_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_refresh_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_refresh_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_search"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_search_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_search_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_search_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_search_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_st() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_st"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_st_half() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_st_half"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_st_half_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_st_half_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_st_half_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_st_half_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_st_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_st_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_st_new() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_st_new"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_st_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_st_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_up_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_up_down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_up_down_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_up_down_hover"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bt_up_down_on() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bt_up_down_on"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calc_back_sub() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calc_back_sub"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property erase3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("erase3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property left_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("left_blue"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property newGroupPostIconStrip() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("newGroupPostIconStrip"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property right_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("right_blue"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property search_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("search_blue"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stats1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stats1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back2_large() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back2_large"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back2_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back2_small"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back3_large() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back3_large"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back3_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back3_small"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back_large() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back_large"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_back_small() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_back_small"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
