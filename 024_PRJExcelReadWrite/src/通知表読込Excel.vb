' Declares 通知表読込Excel as a 読込Excel subclass with no members of its own.
Option Strict On
Option Explicit On

Imports Microsoft.Office.Interop.Excel

Public Class 通知表読込Excel
   Inherits 読込Excel

End Class
