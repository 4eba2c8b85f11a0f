' Declares a reading-side class that adds nothing to 読込Excel.
Option Strict On
Option Explicit On
Public Class 指導要録読込Excel
  Inherits 読込Excel

End Class
