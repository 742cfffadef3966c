Partial Class FrmRis
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabGraf As System.Windows.Forms.TabControl
    Friend WithEvents tabTemp As System.Windows.Forms.TabPage
    Friend WithEvents grpTemp As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMaxTemp As System.Windows.Forms.TextBox
    Friend WithEvents TxtMinTemp As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnZoomPiuTemp As System.Windows.Forms.Button
    Friend WithEvents btnZoomMenoTemp As System.Windows.Forms.Button
    Friend WithEvents grdTemp As System.Windows.Forms.DataGridView
    Friend WithEvents PnlTemp As System.Windows.Forms.Panel
    Friend WithEvents PicTemp As System.Windows.Forms.PictureBox
    Friend WithEvents tabTempG As System.Windows.Forms.TabPage
    Friend WithEvents grpTempG As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMaxTempG As System.Windows.Forms.TextBox
    Friend WithEvents TxtMinTempG As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnZoomPiuTempG As System.Windows.Forms.Button
    Friend WithEvents btnZoomMenoTempG As System.Windows.Forms.Button
    Friend WithEvents grdTempG As System.Windows.Forms.DataGridView
    Friend WithEvents pnlTempG As System.Windows.Forms.Panel
    Friend WithEvents PicTempG As System.Windows.Forms.PictureBox
    Friend WithEvents tabFlux As System.Windows.Forms.TabPage
    Friend WithEvents grpFlux As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinFlux As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtMaxFlux As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnZoomPiuFlux As System.Windows.Forms.Button
    Friend WithEvents btnZoomMenoFlux As System.Windows.Forms.Button
    Friend WithEvents grdFlux As System.Windows.Forms.DataGridView
    Friend WithEvents pnlFlux As System.Windows.Forms.Panel
    Friend WithEvents picFlux As System.Windows.Forms.PictureBox
    Friend WithEvents tabUR As System.Windows.Forms.TabPage
    Friend WithEvents grpUr As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtMaxUr As System.Windows.Forms.TextBox
    Friend WithEvents txtMinUr As System.Windows.Forms.TextBox
    Friend WithEvents BtnInfoSim As System.Windows.Forms.Button
    Friend WithEvents btnZoomPiuUr As System.Windows.Forms.Button
    Friend WithEvents btnZoomMenoUr As System.Windows.Forms.Button
    Friend WithEvents grdUr As System.Windows.Forms.DataGridView
    Friend WithEvents pnlUr As System.Windows.Forms.Panel
    Friend WithEvents picUr As System.Windows.Forms.PictureBox
    Friend WithEvents tabTempSup As System.Windows.Forms.TabPage
    Friend WithEvents GrdTempSup As System.Windows.Forms.DataGridView
    Friend WithEvents grpTempSup As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtMinTempSup As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaxTempSup As System.Windows.Forms.TextBox

End Class
