Partial Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

End Class
