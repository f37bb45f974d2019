' Declares the state fields of a designer-generated partial form class; this part only holds them.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports Microsoft.VisualBasic.Strings
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields without an As clause, like this one, are typed Object.
    ''' </summary>
    Dim kaberitu
    Dim SentakukabeBango
    Dim WorkNO
    Dim YukaRitu
    Dim SyuryoChk As Boolean
    Dim TokuKabeNo
    Dim Dfkijunten
    Dim YukaHojosenChk As Boolean
    Dim WSanteiX, WSanteiY
    Dim SeisinHyojiChk As Boolean
    Dim gZO As Graphics
    ''' <summary>
    ''' The one As clause types all three as Integer.
    ''' </summary>
    Dim wZO, hZO, fileNO As Integer
End Class
