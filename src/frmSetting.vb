''' <summary>
''' Edits BookMarkSeiri.ini. frmMain reads the settings once, so they take effect at the next start.
''' </summary>
Public Class frmSetting

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtROOTNAME.Text = Get_Setting("TREE", "ROOTNAME")
        txtROOTDIR.Text = Get_Setting("IEFILE", "ROOTDIR")
        txt入力欄幅.Text = Get_Setting("検索", "入力欄幅")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Put_Setting("TREE", "ROOTNAME", txtROOTNAME.Text)
        Put_Setting("IEFILE", "ROOTDIR", txtROOTDIR.Text)
        Put_Setting("検索", "入力欄幅", CInt(Val(txt入力欄幅.Text)).ToString)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
