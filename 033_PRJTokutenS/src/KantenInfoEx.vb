' Bundles a SY_KANTEN, a TC_KANTEN and a TC_TANGEN in one object; each property starts as Nothing,
' and nothing here links or checks them.
Option Explicit On

Imports CMN = ComShare.CS.Common
Imports CST = ComShare.CS.clsCst
Imports CC_COMMON = ComClass.ComClsLibrary
Imports ComLib.LibFormat
Imports CC_TEACHER = ComTeacher.ComTcnLibrary
Imports CC_SYSTEM = TaldeLix.CcSysLibrary


Imports ComSpread.SpreadCommon
Imports FarPoint.Win.Spread

Imports CC_DB = ComClass.ComClsDB
Imports ComClass
Imports TaldeLix
Imports ComTeacher

Public Class KantenInfoEx
    Public Property SY_KANTEN As SY_KANTEN = Nothing
    Public Property TC_KANTEN As TC_KANTEN = Nothing
    Public Property TC_TANGEN As TC_TANGEN = Nothing
End Class
