' Label that writes an operation log row on click only when OutputLogOnClick is True, which it is
' not by default. On a logged click it finds the containing form's name through Panel and GroupBox
' parents and stores it, with its own name, in C管理ベース's shared FormName and ControlName. It then
' calls C操作ログ.InsertOperateLog, which reads them.
Imports System.Windows.Forms
Public Class CustomLabel
    Inherits Label

    Private isOutputLogOnClick As Boolean = False   '操作ログ出力フラグ

    ''' <summary>操作ログ出力プロパティ</summary>
    Public Property OutputLogOnClick() As Boolean
        Get
            Return isOutputLogOnClick
        End Get
        Set(ByVal value As Boolean)
            isOutputLogOnClick = value
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' CustomLabelクリック時処理
    ''' </summary>
    Protected Overridable Sub CustomLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click

        '操作ログ未出力の場合
        If Not Me.isOutputLogOnClick Then
            Exit Sub
        End If

        C管理ベース.FormName = GetFormName(sender)
        C管理ベース.ControlName = CType(sender, CustomLabel).Name

        Dim objLog As C操作ログ = New C操作ログ
        objLog.InsertOperateLog()

    End Sub

    ''' <summary>
    ''' Form名取得
    ''' </summary>
    Private Function GetFormName(ByVal ctl As Object) As String

        Dim strRet As String = String.Empty
        Dim c As Object = CType(ctl, CustomLabel).Parent

        ' The walk stops at the first Form. Any other container, such as a UserControl, or a
        ' missing parent ends it with an empty name.
        While True
            '品目入力フォームなどの場合
            If TypeOf c Is Form Then
                strRet = CType(c, Form).Name
                Exit While
            ElseIf TypeOf c Is Panel Then
                c = CType(c, Panel).Parent
            ElseIf TypeOf c Is GroupBox Then
                c = CType(c, GroupBox).Parent
            Else
                Exit While
            End If
        End While

        Return strRet

    End Function

End Class
