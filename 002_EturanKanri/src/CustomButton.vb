' Button with a fixed look (white background, stretched background image, hand cursor) that writes
' an operation log row on every click. The click handler finds the name of the containing form by
' walking up through Panel and GroupBox parents. It stores that name and the button's own name in
' C管理ベース's shared FormName and ControlName, which C操作ログ.InsertOperateLog then reads.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class CustomButton
    Inherits Button

    ''' <summary>
    ''' フォント
    ''' </summary>
    Public Shared ReadOnly FONT_BUTTON As New Font("ＭＳ Ｐゴシック", 12)

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.BackColor = Color.White
        Me.Font = FONT_BUTTON
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.Cursor = Cursors.Hand

    End Sub

    ''' <summary>
    ''' ボタンクリック時処理
    ''' </summary>
    Protected Overridable Sub CustomButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        ' These must be set before InsertOperateLog runs; if no Form is found, the stored form
        ' name is empty.
        C管理ベース.FormName = GetFormName(sender)
        C管理ベース.ControlName = CType(sender, CustomButton).Name

        Dim objLOG As C操作ログ = New C操作ログ
        objLOG.InsertOperateLog()

    End Sub

    ''' <summary>
    ''' Form名取得
    ''' </summary>
    Private Function GetFormName(ByVal ctl As Object) As String

        Dim strRet As String = String.Empty
        Dim c As Object = CType(ctl, CustomButton).Parent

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
