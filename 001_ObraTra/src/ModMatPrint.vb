Imports System.Drawing

''' <summary>
''' Print engine of the check programs: one record is one block of pr_xw columns by pr_yw lines,
''' laid out across and down the sheet.
''' </summary>
Partial Module ModMat

    Public pr_font_name As String = "Monospace"
    Public pr_font_size1 As Single = 9
    Public line_h As Single
    Public chrx As Single
    Public pr_xw As Integer
    Public pr_yw As Integer
    Public pr_xn As Integer
    Public pr_yn As Integer
    Public origin_x As Single
    Public origin_y As Single
    Public cur_x As Single
    Public cur_y As Single
    Public pr_page_count As Integer
    Public pr_data_count As Integer
    Public max_page As Integer

    Public Sub pr_init(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
    End Sub

    Public Sub pr_page(ByVal g As Graphics, ByVal page As Integer)
    End Sub

    Public Sub pr_set_info(ByVal col As Integer, ByVal row As Integer)
    End Sub

    Public Sub pr_print1(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String)
    End Sub

    Public Sub pr_print2(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String)
    End Sub

    Public Sub pr_print3(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String, ByVal c3 As Single, ByVal s3 As String)
    End Sub

    Public Sub pr_print4(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String, ByVal c3 As Single, ByVal s3 As String, ByVal c4 As Single, ByVal s4 As String)
    End Sub

    Public Sub pr_print5(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String, ByVal c3 As Single, ByVal s3 As String, ByVal c4 As Single, ByVal s4 As String, ByVal c5 As Single, ByVal s5 As String)
    End Sub

    Public Sub pr_line(ByVal g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal style As Integer, ByVal width As Integer)
    End Sub

    Public Sub pr_box(ByVal g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal width As Integer)
    End Sub

End Module
