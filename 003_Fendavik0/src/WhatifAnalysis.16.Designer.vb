Partial Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents PictureBox256 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox256 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox201 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox204 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox214 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox214 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox230 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox230 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox252 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox252 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox235 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox235 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox229 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox229 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox255 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox247 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox247 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox202 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox241 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox261 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox234 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox242 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox233 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox257 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox258 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox210 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox222 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox254 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox227 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox250 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox219 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox245 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox205 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox218 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox258 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox261 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox254 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox227 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox218 As System.Windows.Forms.CheckBox
End Class
