' SKELETON: declarations only, to be written for real.
Public Class ClsAmb

    Public Enum BintLocali
        Locale
    End Enum
End Class
