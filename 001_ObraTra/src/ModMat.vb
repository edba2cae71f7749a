''' <summary>
''' Shared module of the check programs: run environment and launch settings, record helpers,
''' text and number output, and messages.
''' </summary>
Public Module ModMat

    Public calc_stat As Integer
    Public import_job As Integer
    Public DataFile(17) As String
    Public FilWrk As String = ""
    Public FilExp As String = ""
    Public FilTmp As String = ""
    Public snow_case As Integer
    Public unit_si As Integer
    Public unit_conv As Integer
    Public user_mat As Integer
    Public job_name As String = ""
    Public counter As Integer
    Public current As Integer
    Public mode As Integer
    Public datsize As Integer
    Public ng_count As Integer
    Public ng_index() As Integer
    Public frm_act As Integer

    Public svf1(4) As Single
    Public svf2(4) As Single
    Public svf3(1) As Single
    Public job_flg As Integer

    Public Function set_env() As Integer
        Return 0
    End Function

    Public Sub title_fil(ByRef title As String, ByVal rw As Integer, ByVal pos As Integer)
    End Sub

    Public Sub title_fil_w(ByRef title As String, ByVal rw As Integer, ByVal pos As Integer)
    End Sub

    Public Sub name_fil(ByRef name As String, ByVal rw As Integer)
    End Sub

    Public Sub txt_to_val(ByVal line As String, ByVal v() As Single, ByRef ret As Integer, ByVal n As Integer)
    End Sub

    Public Sub get_sub_string(ByVal src As String, ByVal delim As String, ByRef head As String, ByRef rest As String, ByRef ret As Integer)
    End Sub

    Public Function str_to_float(ByVal s As String) As Single
        Return 0
    End Function

    Public Function float_to_str(ByVal x As Single, ByVal fmt As Integer) As String
        Return ""
    End Function

    Public Function float_to_int_to_str(ByVal x As Single) As String
        Return ""
    End Function

    Public Function num_out_f(ByVal x As Single) As String
        Return ""
    End Function

    Public Sub num_out_00(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_22(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_31(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_32(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_41(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_42(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_50(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_51(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_60(ByVal x As Single, ByRef s As String)
    End Sub
    Public Sub num_out_70(ByVal x As Single, ByRef s As String)
    End Sub

    Public Function t_to_kn(ByVal x As Single) As Single
        Return x
    End Function

    Public Function kn_to_t(ByVal x As Single) As Single
        Return x
    End Function

    Public Sub err_100(ByVal code As Integer, ByVal n As Integer)
    End Sub

    Public Sub err_200(ByVal msg As String, ByVal n As Integer)
    End Sub

    Public Sub err_300(ByVal item As String)
    End Sub

    Public Sub err_400(ByVal a As String, ByVal b As String)
    End Sub

End Module
