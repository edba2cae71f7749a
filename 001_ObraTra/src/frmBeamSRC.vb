' Declares a designer-managed part of a Windows Forms form, holding a component container, fixed
' integer constants, and one integer and three string fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeamSRC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds 0 until assigned, because Visual Basic initializes Integer fields to zero.
    ''' </summary>
    Private import As Integer
    Private Const MAX_RESF As Integer = 67
    Private Const MAX_DATF As Integer = 19
    Private Const MAX_DATI As Integer = 17
    Private Const Dn1max As Integer = 48
    Private Const Sn1 As Integer = 6
    Private Const Sn1max As Integer = 17
    Private Const Sn2 As Integer = 8
    Private Const OptOld As Integer = 19
    Private Const Rn As Integer = 28
    Private Const MaxPos As Integer = 4
    Private Const DATA_BYTE As Integer = 1068
    ''' <summary>
    ''' These strings start as Nothing, not as empty strings, until they are assigned.
    ''' </summary>
    Private title As String
    Private l_name As String
    Private r_name As String

End Class
