''' <summary>
''' Ambiente confinante con un ponte termico
''' </summary>
Public Class ClsAmb
    ''' <summary>
    ''' Tipo di ambiente (Bint): -2 terreno, 0 esterno, 1 locale non riscaldato, 2 ambiente
    ''' riscaldato. Un locale non riscaldato ha il fattore di riduzione btr.
    ''' </summary>
    Public Enum BintLocali
        Locale = 1
    End Enum
End Class
