Partial Class FrmMT0591_変更
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtC09 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC08 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC07 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC06 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC05 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC04 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC03 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC02 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC01 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC80 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC79 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC78 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC77 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC76 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC75 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC74 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC73 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC72 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC71 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC70 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC69 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC68 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC67 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC66 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC65 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC64 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC63 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC62 As NnsTextBox.NnsTextBox
    Friend WithEvents TxtC61 As NnsTextBox.NnsTextBox
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel

End Class
