' Holds designer-generated control fields for a form derived from ComControl.ComHimaFormC. Option
' Strict Off allows implicit narrowing conversions and late binding in this class, and WithEvents
' lets its methods handle these controls' events through Handles clauses.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports ComClass.CmnJidou

Partial Public Class F_JidouBody
    Inherits ComControl.ComHimaFormC

#Region " Windows フォーム デザイナーで生成されたコード "


	'注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。
	'コード エディタを使って変更しないでください。
	Friend WithEvents txtSeihi As ComControl.ComNumber
	''' <summary>
	''' Friend access lets code elsewhere in the assembly read or set these controls.
	''' </summary>
	Friend WithEvents txtSeituki As ComControl.ComNumber
	Friend WithEvents txtSeinen As ComControl.ComNumber
	''' <summary>
	''' ComClassicComboBox is the only selection control among these fields.
	''' </summary>
	Friend WithEvents cmbSex As ComControl.ComClassicComboBox
	Friend WithEvents txtSMemo As ComControl.ComEdit
	Friend WithEvents txtEarB As ComControl.ComEdit
	Friend WithEvents txtEarL As ComControl.ComEdit
	Friend WithEvents txtEarR As ComControl.ComEdit
	Friend WithEvents txtZako As ComControl.ComNumber
	Friend WithEvents txtWeight As ComControl.ComNumber
	Friend WithEvents txtHight As ComControl.ComNumber
    ''' <summary>
    ''' From here the fields are grouped by a shared prefix, with an Avg field next to one or two
    ''' numbered ones. Nothing in these declarations links their values.
    ''' </summary>
    Friend WithEvents txtTai1RAvg As ComControl.ComNumber
    Friend WithEvents txtTai12R As ComControl.ComNumber
    Friend WithEvents txtTai11R As ComControl.ComNumber
    Friend WithEvents txtTai8Avg As ComControl.ComNumber
    Friend WithEvents txtTai82 As ComControl.ComNumber
    Friend WithEvents txtTai81 As ComControl.ComNumber
    Friend WithEvents txtTai7Avg As ComControl.ComNumber
    Friend WithEvents txtTai72 As ComControl.ComNumber
    Friend WithEvents txtTai71 As ComControl.ComNumber
    Friend WithEvents txtTai6Avg As ComControl.ComNumber
    Friend WithEvents txtTai6 As ComControl.ComNumber
    Friend WithEvents txtTai5Avg As ComControl.ComNumber
    Friend WithEvents txtTai5 As ComControl.ComNumber
    Friend WithEvents txtTai4Avg As ComControl.ComNumber
    Friend WithEvents txtTai42 As ComControl.ComNumber
    Friend WithEvents txtTai41 As ComControl.ComNumber
    Friend WithEvents txtTai3Avg As ComControl.ComNumber
    Friend WithEvents txtTai32 As ComControl.ComNumber
    Friend WithEvents txtTai31 As ComControl.ComNumber
    Friend WithEvents txtTai2Avg As ComControl.ComNumber
#End Region

End Class
