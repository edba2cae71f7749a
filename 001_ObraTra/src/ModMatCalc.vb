''' <summary>
''' Materials and sections of the check programs: steel, concrete, rebar, bolts, section shapes,
''' M-N curves and calculation options.
''' </summary>
Partial Module ModMat

    ' D. Steel
    Public stl_c(20) As String
    Public stl_f(20) As Single
    Public stl_40(20) As Single
    Public stl_mat As Integer
    Public new_fb As Integer

    Public Sub stl_def()
    End Sub
    Public Sub stl_def_add()
    End Sub
    Public Sub set_young(ByRef e As Single)
    End Sub
    Public Sub stl_fb(ByVal typ As Integer, ByVal sp() As Single, ByVal ai() As Single, ByVal lb As Single, ByVal x As Single, ByVal c As Single, ByRef fb As Single, ByVal r As Single)
    End Sub
    Public Sub stl_fc1(ByVal typ As Integer, ByVal ai() As Single, ByVal t As Single, ByVal lkx As Single, ByVal lky As Single, ByRef fc As Single, ByVal ni() As Single)
    End Sub
    Public Sub stl_fc2(ByVal typ As Integer, ByVal ai() As Single, ByVal lkx As Single, ByVal lky As Single, ByVal a As Single, ByVal b As Single, ByRef fc As Single, ByVal ni() As Single)
    End Sub

    ' E. Concrete
    Public con_use As Single
    Public con_mat As Integer
    Public Sub con_fs(ByVal fs() As Single)
    End Sub
    Public Function get_n(ByVal fc As Single) As Single
        Return 15
    End Function
    Public Function get_concrete_name(ByVal fc As Single, ByVal kind As Integer) As String
        Return ""
    End Function

    ' F. Rebar
    Public bar_maru(6) As Integer
    Public bar_si(14) As Single
    Public hi_bar_list As Integer
    Public hi_bar_name(0) As String
    Public hi_bar_data(0, 5) As Single
    Public Sub set_bar_ft1(ByRef ft(,) As Single)
    End Sub
    Public Sub get_kei_mat(ByVal line As String, ByVal kei() As Integer)
    End Sub

    ' G. Bolts
    Public blt_c(10) As String
    Public blt_r(10) As Single
    Public blt_d As Integer
    Public blt_h As Single
    Public blt_n As Integer
    Public blt_p As Integer
    Public htb_mat As Integer

    ' H. Section shapes
    Public Sub bh_ai(ByVal sp() As Single, ByVal ai() As Single)
    End Sub
    Public Sub hp_ai(ByVal sp() As Single, ByVal ai() As Single)
    End Sub
    Public Sub bx_ai(ByVal sp() As Single, ByVal ai() As Single)
    End Sub
    Public Sub pi_ai(ByVal sp() As Single, ByVal ai() As Single)
    End Sub
    Public Sub sh_zp(ByVal sp() As Single, ByRef zp As Single)
    End Sub
    Public Function shape_h(ByVal d() As Single) As String
        Return ""
    End Function
    Public Function shape_box(ByVal d() As Single) As String
        Return ""
    End Function
    Public Function shape_pipe(ByVal d() As Single) As String
        Return ""
    End Function
    Public Function shape_steel(ByVal d() As Single) As String
        Return ""
    End Function

    ' I. M-N curves and calculation options
    Public mn_curve0(1, 4, 1) As Single
    Public mn_curve1(1, 4, 1) As Single
    Public mn_curve2(1, 4, 1) As Single
    Public mn_stress(1, 1, 1) As Single
    Public tawami As Single
    Public snow_opt1 As Single
    Public snow_opt2 As Single
    Public calc_opt1 As Integer
    Public skip_tau As Integer
    Public q_beam As Integer

End Module
