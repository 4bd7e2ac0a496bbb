Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents PictureBox213 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox213 As System.Windows.Forms.CheckBox
    Friend WithEvents btnCloseEuropeSiteSelection As System.Windows.Forms.Button
    Friend WithEvents PictureBox216 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox216 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox243 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox243 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox239 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox239 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox203 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox203 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox248 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox248 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox211 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox228 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox228 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox215 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox215 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox221 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox221 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox209 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox209 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox259 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox259 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox224 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox224 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox226 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox226 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox217 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox217 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox232 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox232 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox244 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox244 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox249 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox219 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox240 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox240 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox237 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox237 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox204 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox201 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox212 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox212 As System.Windows.Forms.CheckBox
End Class
