Partial Public Class MelriBexcessor

End Class
