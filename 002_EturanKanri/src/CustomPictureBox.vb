' Picture box that logs its clicks only when OutputLogOnClick has been switched on; it starts off.
' A logged click resolves the containing form's name by climbing Panel and GroupBox parents. It
' puts that name and the control's own name into C管理ベース's shared FormName and ControlName, then
' calls C操作ログ.InsertOperateLog, which reads them.
Imports System.Windows.Forms
Public Class CustomPictureBox
    Inherits PictureBox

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
    ''' CustomPictureBoxクリック時処理
    ''' </summary>
    Protected Overridable Sub CustomPictureBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click

        '操作ログ未出力の場合
        If Not Me.isOutputLogOnClick Then
            ' With the flag off, the click does nothing, and the shared names keep the values from
            ' the last logged control.
            Exit Sub
        End If

        C管理ベース.FormName = GetFormName(sender)
        C管理ベース.ControlName = CType(sender, CustomPictureBox).Name

        Dim objLog As C操作ログ = New C操作ログ
        objLog.InsertOperateLog()

    End Sub

    ''' <summary>
    ''' Form名取得
    ''' </summary>
    Private Function GetFormName(ByVal ctl As Object) As String

        Dim strRet As String = String.Empty
        ' The form name stays empty when the chain reaches anything other than a Form, Panel or
        ' GroupBox, or has no parent.
        Dim c As Object = CType(ctl, CustomPictureBox).Parent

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
