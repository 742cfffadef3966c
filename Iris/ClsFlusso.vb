''' <summary>
''' Superficie di scambio tra due zone
''' </summary>
Public Class ClsFlusso
    ''' <summary>
    ''' All values are fixed by the constructor and exposed read-only, except mBtr, which is a
    ''' public field.
    ''' </summary>
    Private mFlusso As Double
    Private mArea As Double
    Private mU As Double
    Private mDeltaT As Double
    'Terna di variabili aggiuntive per trattare piani verso terreno
    Private mAreaX As Double
    Private mUx As Double
    ''' <summary>
    ''' Multiplies the whole sum of area-times-transmittance terms in Psi; it defaults to 1.
    ''' </summary>
    Public mBtr As Double = 1
    'aggiunta area e trasmittanze finestre
    Private mAreaFin As Double
    Private mUfin As Double
    Public Sub New(ByVal DT As Double, ByVal fl As Double, ByVal a As Double, ByVal u As Double, Optional ByVal btr As Double = 1, Optional ByVal ax As Double = 0, Optional ByVal ux As Double = 0, Optional ByVal afin As Double = 0, Optional ufin As Double = 0)
        mDeltaT = DT
        mFlusso = fl
        mArea = a
        mU = u
        mBtr = btr
        mAreaX = ax
        mUx = ux
        mAreaFin = afin
        mUfin = ufin
    End Sub
    ReadOnly Property AreaFin As Double
        Get
            Return mAreaFin
        End Get
    End Property
    ReadOnly Property Ufin As Double
        Get
            Return mUfin
        End Get
    End Property

    ''' <summary>
    ''' Flow per degree of temperature difference, returning 0 instead of dividing when DeltaT is 0.
    ''' </summary>
    Function L2D() As Double
        If mDeltaT = 0 Then Return 0
        Return mFlusso / mDeltaT
    End Function
    Function Psi() As Double
        Dim lpsi As Double
        If mDeltaT = 0 Then Return 0
        ' Subtracts the one-dimensional share from L2D: flow 50, DeltaT 20, area 2, U 1, btr 1
        ' gives 2.5 - 2 = 0.5.
        lpsi = mFlusso / mDeltaT - (mArea * mU + mAreaX * mUx + mAreaFin * mUfin) * mBtr
        ' Snaps rounding residue such as 1E-10 to exactly 0.
        If Math.Abs(lpsi) < 0.0000001 Then lpsi = 0
        Return lpsi
    End Function
    ReadOnly Property Flusso() As Double
        Get
            Return mFlusso
        End Get
    End Property
    ReadOnly Property Area() As Double
        Get
            Return mArea
        End Get
    End Property
    ReadOnly Property Ux() As Double
        Get
            Return mUx
        End Get
    End Property
    ReadOnly Property AreaX() As Double
        Get
            Return mAreaX
        End Get
    End Property


    ReadOnly Property U() As Double
        Get
            Return mU
        End Get
    End Property

    ReadOnly Property Btr() As Double
        Get
            Return mBtr
        End Get
    End Property
    ReadOnly Property DeltaT() As Double
        Get
            Return mDeltaT
        End Get
    End Property
End Class
