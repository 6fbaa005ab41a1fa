''' <summary>
''' Options dialog whose Save and Cancel buttons both just close the form without storing anything,
''' and whose Load handler copies frmMain's icon so the dialog matches the main window.
''' </summary>
Public Class frmOption
    '
    ' =============================================================================
    ' 機能      : フォームアンロード処理
    '             
    ' 返り値    : なし
    ' 機能説明  : 
    '
    ' 備考      : 
    '
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Me.Close()
    End Sub

    Private Sub frmOption_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
    End Sub
End Class
