Option Strict On
Option Explicit On

''' <summary>
''' The tips dialog of the French form set (ShowOriginalForms False): frmTips itself, whose texts
''' already follow the culture through ResourceMessages.
''' </summary>
Public Class frmTipsExt
    Inherits frmTips

End Class
