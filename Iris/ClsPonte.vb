Imports it.zenvozo.base

'Classe base per tutti i ponti termici
'==========================================================
Partial Public MustInherit Class ClsPonte
    Inherits ClsInvolucro

    'limiti scala grafica profili
    Public TMaxScala As Double
    Public TMinScala As Double
    Public FMax As Double
    Public FMin As Double
    Public UMax As Double 'IN uso solo per grafici 1D da cartella diagrammi
    Public UMin As Double
    Public ErrMax As Double
    Public ErrMin As Double
    Public TSupMax As Double
    Public TSupMin As Double

    'valori prefissati per grafici
    Public defTMax As Double
    Public defTmin As Double
    Public defFmax As Double

    Protected mCat As String            'Categoria del ponte termico

    Protected mNfix As Integer        'Numero di iterazioni EF ad accurateza 2cifre

    'Condizioni al contorno terminale

    'Dimensioni degli elementi finiti

    'Punti inizio e fine intradosso per calcola flussi laterali

    'parametri calcolati
    Protected mPsiInt As Double 'Trasmittanza lineaica nominale interna
    Protected mPsiEst As Double 'Trasmittanza lineaica nominale estern
    Protected mUm As Double 'Trasmittanza media
    Protected mArea As Double 'Area di pertinenza
    Protected mPotenza As Double 'Potenza termica del componetne
    Protected mFlInt1 As ClsFlusso   'Contriboto del flusso interno
    Protected mFlInt2 As ClsFlusso
    Protected mFlEst1 As ClsFlusso   'Contriboto del flusso esterno
    Protected mFlEst2 As ClsFlusso
    Protected flI1 As Double
    Protected flI2 As Double
    Protected flE1 As Double
    Protected flE2 As Double
    Protected mAi1 As Double
    Protected mAi2 As Double
    Protected mAe1 As Double
    Protected mAe2 As Double
    Protected U1 As Double
    Protected U2 As Double
    Protected Te As Double
    Protected Ti As Double
    Protected AiFin1 As Double
    Protected AeFin1 As Double
    Protected AiFin2 As Double
    Protected AeFin2 As Double
    Protected Ufin1 As Double
    Protected Ufin2 As Double


    Private mNvuoti As Integer 'Numero materiali vuoti iniziali

    Public DescrSb As String
    Protected mAreaSB As Double
    Protected mUsb As Double
    Public bRel As Boolean
    Public Errore As Double()



    'Descrizione della collocazione dell'isolamento
    Public Property BposIsoDescr() As String
        Get
            ' Returns an empty text when no position is set or the category's Item2 is 0. Cat must
            ' be a key of categoriePonti.
            If (BposIso = -1) OrElse (ZenvozoStringhe.categoriePonti.Item(Cat).Item2 = 0) Then Return ""
            Return mBposIsoDescr(BposIso)
        End Get
        Set(ByVal Value As String)
            ' A text not in the list gives IndexOf = -1, which the getter treats as no position.
            BposIso = mBposIsoDescr.IndexOf(Value)
        End Set
    End Property
    'Property relativo a posizionamento isolanti
    Public Property BposIso() As Integer
        Get
            ' Categories whose Item2 is 0 never report a position, whatever was stored.
            If ZenvozoStringhe.categoriePonti.Item(Cat).Item2 = 0 Then Return -1

            Return mBposIso
        End Get
        Set(ByVal Val As Integer)
            If mBposIso <> Val Then
                mBposIso = Val
                ' 255 is accepted as the byte form of "no position" and stored as -1.
                If mBposIso = 255 Then mBposIso = -1
                'cambiandosi po il posizionamento dell'isolante bisogna aggiornare la trasmittanza obiettivo
                OnPropertyChanged("PsiLim")
            End If
        End Set
    End Property

    Public ReadOnly Property PsiLim() As Double?
        Get
            ' Nothing means no limit applies: there is no category, the category has Item2 = 0, or
            ' no insulation position is set.
            If (String.IsNullOrEmpty(Cat) OrElse ZenvozoStringhe.categoriePonti.Item(Cat).Item2 = 0) OrElse (BposIso < 0) Then
                Return Nothing
            Else
                ' The column is the climate zone letter's offset from "A": "A" gives 0, "E" gives
                ' 4. A zone character below "A" returns 0, not Nothing. The row is |Item2| - 1, so
                ' the sign of Item2 is ignored. The outer index is the insulation position.
                Return If(Asc(modIris.Prog.Clima.ZC) - 65 < 0, 0, modIris.Prog.PsiLim(BposIso)(Math.Abs(ZenvozoStringhe.categoriePonti(Cat).Item2) - 1, Asc(modIris.Prog.Clima.ZC) - 65))
            End If
        End Get
    End Property
    Public Property Nota As String
        Get
            Return mNota
        End Get
        Set(ByVal Val As String)
            mNota = Val
        End Set
    End Property


    ''' <summary>
    ''' Moves the part of one side's reference length beyond Lfin over to the other side. IndFin = 2
    ''' shrinks side 2 into side 1; any other value shrinks side 1 into side 2. Example: mAi2 = 1.5,
    ''' Lfin = 0.4, Uopa = 0 gives mAi1 += 1.1 and mAi2 = 0.4.
    ''' </summary>
    Protected Sub ModFluFin(ByVal IndFin As Integer, ByVal Lfin As Double, ByVal Uopa As Double)

        If IndFin = 2 Then
            If Uopa = 0 Then
                ' With Uopa = 0 the leftover length joins the other side's own area. Otherwise it
                ' is kept apart in AiFin/AeFin with its own U in Ufin.
                mAi1 += mAi2 - Lfin
                mAe1 += mAe2 - Lfin
                Ufin1 = 0
            Else
                AiFin1 = mAi2 - Lfin
                AeFin1 = mAe2 - Lfin
                Ufin1 = Uopa

            End If
            ' These must be set after AiFin1/AeFin1 have read the old mAi2/mAe2, and before the
            ' flow lines below, which use the new Lfin values.
            mAi2 = Lfin
            mAe2 = Lfin
            ' The other side takes over the part of side 2's flow above what its remaining length
            ' Lfin carries at U2*btr2*(Ti-Te). Side 2's flow is then reset to exactly that amount.
            flI1 += flI2 - mAi2 * U2 * btr2 * (Ti - Te)
            flE1 += flE2 - mAe2 * U2 * btr2 * (Ti - Te)
            flI2 = mAi2 * U2 * btr2 * (Ti - Te)
            flE2 = mAe2 * U2 * btr2 * (Ti - Te)
        Else
            If Uopa = 0 Then
                mAi2 += mAi1 - Lfin
                mAe2 += mAe1 - Lfin
                Ufin2 = 0
            Else
                AiFin2 = mAi1 - Lfin
                AeFin2 = mAe1 - Lfin
                Ufin2 = Uopa

            End If

            ' Mirror of the IndFin = 2 branch: side 1 is cut to Lfin and its excess flow moves to
            ' side 2.
            mAi1 = Lfin
            mAe1 = Lfin
            flI2 += flI1 - mAi1 * U1 * btr1 * (Ti - Te)
            flE2 += flE1 - mAe1 * U1 * btr1 * (Ti - Te)
            flI1 = mAi1 * U1 * btr1 * (Ti - Te)
            flE1 = mAe1 * U1 * btr1 * (Ti - Te)

        End If
    End Sub


    Public Function NambCav(ByVal la As Double) As Integer
        Return elFin.Namb(la)
    End Function


    'Sleziona la struttura di base della parete utilizzata per i calcoli (vengono settati i campi materiali della classe
    Public Sub SelStrutt(ByRef par As ClsPareteIris, ByVal Bsol As Byte, ByVal Bpos As Byte, ByVal Bsp As Byte)
        Dim cass As ClsPareteIris
        Dim parK As ClsPareteIris
        Dim Ls As Double
        Dim strIni() As Double
        Dim Dsp As Double

        'se l'orientamento della cassa corrispondente a una cavità è -1 viene invertito l'ordine dei materiali
        'bisogna fare lo stesso quando la cassa è la sinistra
        If (par.Orient = -1) OrElse (mCat = "Cb") Then par.materiali.Reverse()

        ' Can insert leading empty materials into par. It must run before par is cloned below so
        ' that the clones carry them.
        VerNvuoti(par, Bsol)
        'Numero di materiali nulli iniziail
        cass = New ClsPareteIris
        parK = New ClsPareteIris

        'par diventa la struttura di calcolo
        parK = par.Clone

        'strIni definisce la posizione delle interfacce tra i materiali della parete
        ReDim strIni(par.materiali.Count)
        strIni(0) = 0
        For i As Integer = 0 To par.materiali.Count - 1
            strIni(i + 1) += par.materiali(i).Spess
        Next

        'Vanno definite le strutture della cassa che si va a modificare e la struttura della nuova cassa incapsualta
        'l'aggiunta fittizia di materiali è ininfluente per le pareti che vengono sostituite mentre bisogna calcolare la dimensione teorica
        'per la rimozione delle pareti dove il modulo della dimensione deve essere maggiore dei materiali realmente presenti
        '****** Solaio 
        If Bsol = 1 Then
            Select Case Bpos
                Case 0                              ''SOSTITUZIONE
                    ' Substitution keeps each side's own length and copies only the layers. For a
                    ' slab every node column is refilled row by row with par's materials. For a
                    ' wall only nodo.N changes.
                    nodo.M = par.materiali.Count
                    Ls = mSolDx.Lungh
                    mSolDx = par.Clone
                    mSolDx.Lungh = Ls
                    Ls = mSolSx.Lungh
                    mSolSx = par.Clone
                    mSolSx.Lungh = Ls

                    For i = 0 To nodo.M - 1
                        For j As Integer = 0 To nodo.N - 1
                            nodo.mat(i)(j) = par.materiali(i).Clone
                        Next
                    Next
                    Return
                Case 1
                    cass = mSolDx.Clone
                Case 2
                    cass = mSolSx.Clone
            End Select
            '****** Parete 
        Else
            Select Case Bpos
                Case 0                              ''SOSTITUZIONE
                    nodo.N = par.materiali.Count
                    Ls = mParInf.Lungh
                    mParInf = par.Clone
                    mParInf.Lungh = Ls
                    Ls = mParSup.Lungh
                    mParSup = par.Clone
                    mParSup.Lungh = Ls
                    Return
                Case 1
                    cass = mParSup.Clone
                Case 2
                    cass = mParInf.Clone
            End Select

        End If

        'Se la cassa vuota per lo spessore modulo primario (per estese) o espando la cassa per la parete 
        'corrispondente e annullo tutti i valori estesi
        If (cass.Lungh = 0) Or (cass.SpessMat(0) = 0) Then
            If Bsol = 1 Then
                Select Case Bpos
                    Case 1 'La cassa era la sinistra
                        Ls = mSolSx.Lungh
                        mSolSx = par.Clone
                        mSolSx.Lungh = Ls
                        Ls = mSolDx.Lungh
                        mSolDx = mSolSx.Clone
                        mSolDx.Lungh = Ls
                        mSolDx.Descr = ""
                        For i = 0 To mSolDx.materiali.Count - 1
                            mSolDx.materiali(i).Annulla()
                        Next
                    Case 2 'La cassa era la Destra
                        Ls = mSolDx.Lungh
                        mSolDx = par.Clone
                        mSolDx.Lungh = Ls
                        Ls = mSolSx.Lungh
                        mSolSx = mSolDx.Clone
                        mSolSx.Lungh = Ls
                        mSolSx.Descr = ""
                        For i = 0 To mSolSx.materiali.Count - 1
                            mSolSx.materiali(i).Annulla()
                        Next
                End Select
                nodo.M = par.materiali.Count
            Else
                Select Case Bpos
                    Case 1 'La cassa era la superiore
                        Ls = mParInf.Lungh
                        mParInf = par.Clone
                        mParInf.Lungh = Ls
                        Ls = mParSup.Lungh
                        mParSup = mParInf.Clone
                        mParSup.Lungh = Ls
                        mParSup.Descr = ""
                        For i = 0 To mParSup.materiali.Count - 1
                            mParSup.materiali(i).Annulla()
                        Next
                    Case 2 'La cassa era inferiore
                        Ls = mParSup.Lungh
                        mParSup = par.Clone
                        mParSup.Lungh = Ls
                        Ls = mParInf.Lungh
                        mParInf = mParSup.Clone
                        mParInf.Lungh = Ls
                        mParInf.Descr = ""
                        For i = 0 To mParInf.materiali.Count - 1
                            mParInf.materiali(i).Annulla()
                        Next
                End Select
                nodo.N = par.materiali.Count

            End If

            'Se la cassa non è vuota, devono essere uniformati gli spessori dei materiali delle
            '2 camere d'aria su esterno e interno
        Else
            Dsp = 0
            ' Bsp = 1 asks the user for the thickness choice. Images 5 to 9 are for slabs and 0 to
            ' 4 for walls, chosen by Bpos.
            If Bsp = 1 Then
                Dim mfc As FrmMergePar = FrmMergePar
                If Bsol = 1 Then
                    mfc.RbtBsp0.Image = mfc.ImgLst.Images(5)
                    If Bpos = 1 Then
                        mfc.RbtBsp1.Image = mfc.ImgLst.Images(6)
                        mfc.RbtBsp2.Image = mfc.ImgLst.Images(7)
                    Else
                        mfc.RbtBsp1.Image = mfc.ImgLst.Images(8)
                        mfc.RbtBsp2.Image = mfc.ImgLst.Images(9)
                    End If
                Else
                    mfc.RbtBsp0.Image = mfc.ImgLst.Images(0)
                    If Bpos = 1 Then
                        mfc.RbtBsp1.Image = mfc.ImgLst.Images(1)
                        mfc.RbtBsp2.Image = mfc.ImgLst.Images(2)
                    Else
                        mfc.RbtBsp1.Image = mfc.ImgLst.Images(3)
                        mfc.RbtBsp2.Image = mfc.ImgLst.Images(4)
                    End If
                End If

                'Se l'ubente annulla viene terminata la procedura di emrgeo
                If mfc.ShowDialog() = DialogResult.Cancel Then Return

                Dsp = mfc.Dsp
                Bsp = mfc.Bsp

                mfc = Nothing
                'Dsp < 0 => cassa interna più stretta si assume lo spessore dell'esterno
                'Dsp > 0 => cassa esterna più stretta si assume lo spessore dell'interno
            End If

            ' MergePar returns the interface positions shared by both structures. DividiNodo
            ' receives cass before the two DividiPar calls split cass and parK at those positions.
            strIni = MergePar(cass, parK, Bsol, Dsp, Bsp)
            DividiNodo(nodo, strIni, cass, Bsol)
            DividiPar(strIni, cass)
            DividiPar(strIni, parK)
            '***************** MODIFICA 26/09/2011
            'Row codice approssimava lo speissore del mat virtuale che a volte porta a errori numerici (ponte CB)
            For i As Integer = 0 To parK.materiali.Count - 1
                ' Rounds each thickness to 6 decimals through a string, e.g. 0.0123456789 becomes
                ' 0.012346. cass is indexed by parK's count, so both must have the same number of
                ' materials after DividiPar.
                parK.materiali(i).Spess = parK.materiali(i).Spess.ToString("0.000000")
                cass.materiali(i).Spess = cass.materiali(i).Spess.ToString("0.000000")
            Next
            '********************************************************************************
            parK.Lungh = 1 : parK.CalcLungh()
            'Assegnati gli spessori nei caso di cavità abbinate le 2 strutture di calcolo vengono associate alle 
            'variabili membro corrispondenti
            If Bsol = 1 Then            'Solaio
                ' cass goes back to the side it came from and the merged par takes the other side.
                Select Case Bpos
                    Case 1          'Solaio di destra
                        mSolDx = cass.Clone
                        mSolSx = parK.Clone
                    Case 2          'Solaio di sinistra
                        mSolSx = cass.Clone
                        mSolDx = parK.Clone
                End Select
            Else            'Parete
                Select Case Bpos
                    Case 1          'Parete inferiore
                        mParSup = cass.Clone
                        mParInf = parK.Clone
                    Case 2          'Parete superiore
                        mParInf = cass.Clone
                        mParSup = parK.Clone
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts in mNvuoti the leading empty materials (Lambda &lt;= 0) shared by both sides and
    ''' inserts copies of them at the head of par. mNvuoti is reset first because SelCass reads it
    ''' afterwards.
    ''' </summary>
    Private Sub VerNvuoti(ByRef par As ClsPareteIris, ByVal Bsol As Byte)
        mNvuoti = 0
        'Imposto il numero inziale di materiali vuoti a 0
        If Bsol = 1 Then
            ' Only when both sides have length do the cavities extend over the whole junction.
            If mSolSx.Lungh * mSolDx.Lungh > 0 Then             'Caso di estesi
                If mSolSx.SpessMat(0) + mSolDx.SpessMat(0) > 0 Then                     'Le cavita estese hanno gli spessori iniziali
                    'Per ogni ciclo del while viene inserito un materiali nullo nella parete di calcolo
                    While (mSolSx.materiali(mNvuoti).Lambda <= 0) And _
                    (mSolDx.materiali(mNvuoti).Lambda <= 0) And _
                    (mSolDx.materiali(mNvuoti).Spess > 0)

                        par.materiali.Insert(mNvuoti, mSolSx.materiali(mNvuoti).Clone)
                        mNvuoti += 1
                        If mNvuoti = mSolSx.materiali.Count Then
                            Exit While
                        End If

                    End While
                Else 'in solaio i campi estesi hanno spessore zero, potrebbe essere necessario inserire un vuoto nella parete di calcolo
                    'se è estesa la cavità inferiore va inserito un vuoto nella prima posizione
                    If mParSup.Lungh = 0 Then par.materiali.Insert(0, mSolDx.materiali(0).Clone)
                    'se è estesa la cavità superiore va inserito un vuoto nell'utlima posizione
                    If mParInf.Lungh = 0 Then par.materiali.Add(mSolDx.materiali.Last.Clone)
                End If
            End If
        Else 'parete
            If mParInf.Lungh * mParSup.Lungh > 0 Then           'caso di estesi
                If mParInf.SpessMat(0) + mParSup.SpessMat(0) > 0 Then                     'Le cavita estese hanno gli spessori iniziali
                    'Per ogni ciclo del while viene inserito un materiali nullo nella parete di calcolo
                    While (mParInf.materiali(mNvuoti).Lambda <= 0) And _
                    (mParSup.materiali(mNvuoti).Lambda <= 0) And _
                    (mParInf.materiali(mNvuoti).Spess > 0)

                        par.materiali.Insert(mNvuoti, mParInf.materiali(mNvuoti).Clone)
                        mNvuoti += 1
                        If mNvuoti = mParInf.materiali.Count Then
                            Exit While
                        End If

                    End While
                Else 'in parete i campi estesi hanno spessore zero, potrebbe essere necessario inserire un vuoto nella parete di calcolo
                    'se è estesa la cavità destra va inserito un vuoto nella prima posizione
                    If (mSolSx.Lungh = 0) AndAlso (mCat Like "B*") Then par.materiali.Insert(0, mParInf.materiali(0).Clone)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Merges the sub-structure cass into this junction's walls and appends its node rows below the
    ''' existing ones. Cancel in the dialog returns with nothing changed.
    ''' </summary>
    Public Sub SelCass(ByRef cass As ClsPonteSB)

        'var solaio
        Dim Bsp As Byte
        Dim ds As Double
        Dim strIni As Double()
        Dim ms As ClsMateriale
        Dim _N As Integer

        Dim fc As FrmMergePar = FrmMergePar
        fc.RbtBsp0.Image = fc.ImgLst.Images(10)
        fc.RbtBsp1.Image = fc.ImgLst.Images(11)
        fc.RbtBsp2.Image = fc.ImgLst.Images(12)

        If fc.ShowDialog = DialogResult.Cancel Then Return
        Bsp = fc.Bsp
        ds = fc.Dsp

        fc = Nothing

        'Elimina i materiali con spessore zero
        For i = cass.ParInf.materiali.Count - 1 To 0 Step -1
            If cass.ParInf.materiali(i).Spess = 0 Then
                cass.ParInf.materiali.RemoveAt(i)
                cass.ParSup.materiali.RemoveAt(i)

                cass.nodo.DeleteCol(i)
            End If
        Next

        'Uniforma le 2 costruzioni per la verifica d iffrazione parete (non l'ho messo in otimizzazione,controllare effetti)
        VerNvuoti(cass.ParInf, 0)
        For i As Integer = 0 To mNvuoti - 1
            cass.ParSup.materiali.Insert(i, mParInf.materiali(i).Clone)
            cass.nodo.InsColonna(i, 0)
        Next

        ms = New ClsMateriale
        'primo caso: parete sup non thullo
        If (mParSup.Lungh > 0) And (mParSup.SpessMat(0) > 0) Then
            Dim strIniP As Double() = MergePar(mParSup, cass.ParInf, 0, ds, Bsp)
            strIni = strIniP
            'MERGEPAR HA AGGIUNTO UN MATERIALE NELLA SOTTOSTRUTUTTA INFERIORE???
            If (ds > 0) And (Bsp = 1) Then
                cass.nodo.InsColonna(mNvuoti, 0)

                cass.ParSup.materiali.Insert(mNvuoti, New ClsMateriale With {.Spess = ds})

            End If

            Dim nr As Integer
            DividiNodo(nodo, strIni, mParSup, 0)
            DividiNodo(cass.nodo, strIni, cass.ParSup, 0)

            DividiPar(strIni, mParSup)
            DividiPar(strIni, cass.ParInf)
            ' ParSup is rebuilt from the split ParInf, so the material inserted above only takes
            ' part in the DividiNodo call just before.
            cass.ParSup = cass.ParInf.Clone


            ' Drops trailing materials with Lambda <= 0 from the lower wall. The loop leaves as
            ' soon as nr reaches 0.
            nr = mParInf.materiali.Count - 1
            While (mParInf.materiali(nr).Lambda <= 0)
                mParInf.materiali.RemoveAt(nr)
                nr -= 1
                If nr = 0 Then Exit While
            End While


            ' Second merge aligns the two walls with each other, with no shift and no user choice.
            strIni = MergePar(mParSup, mParInf, 0, 0, 0)
            DividiNodo(nodo, strIni, mParSup, 0)
            DividiNodo(cass.nodo, strIni, cass.ParSup, 0)
            DividiPar(strIni, mParSup)
            DividiPar(strIni, mParInf)


        Else    'parete superiore vuota
            strIni = MergePar(mParInf, cass.ParInf, 0, ds, Bsp)
            DividiNodo(nodo, strIni, mParInf, 0)
            DividiNodo(cass.nodo, strIni, cass.ParInf, 0)

            DividiPar(strIni, mParInf)
            ' An upper wall of zero length becomes a zero-conductivity copy of the lower one, so
            ' both keep the same layer count.
            If mParSup.Lungh = 0 Then
                mParSup = mParInf.Clone
                mParSup.Lungh = 0
                For Each m As ClsMateriale In mParSup.materiali 'e se succede il contrario?
                    m.Lambda = 0
                Next
            Else
                DividiPar(strIni, mParSup)
            End If

        End If


        DividiPar(strIni, cass.ParInf)
        cass.ParSup = cass.ParInf.Clone
        '*************************************************************
        For i As Integer = 0 To mParInf.materiali.Count - 1
            mParInf.materiali(i).Spess = mParInf.materiali(i).Spess.ToString("0.000000")
            mParSup.materiali(i).Spess = mParSup.materiali(i).Spess.ToString("0.000000")
        Next

        '*************************************************************
        ms = New ClsMateriale
        '***********************************
        'Per questioni di simmetria carattestiche materiale nodo e cassa
        For i As Integer = 0 To cass.nodo.M - 1
            ms.Spess = cass.SolDx.materiali(i).Spess
            mSolDx.materiali.Add(ms.Clone)
            mSolSx.materiali.Add(ms.Clone)
        Next
        '*************************************************************************
        _N = nodo.M
        nodo.M += cass.nodo.M

        For i As Integer = 0 To cass.nodo.M - 1
            For j As Integer = 0 To nodo.N - 1
                nodo.mat(i + _N)(j) = cass.nodo.mat(i)(j).Clone
            Next
        Next
    End Sub


    Public Overridable ReadOnly Property Strutt() As Integer()
        Get
            Return {1, 2}
        End Get
    End Property

    '*******************************************************************************
    'Proprietà
    '*******************************************************************************
    Default Public ReadOnly Property PxIni(ByVal Index As Integer) As Double
        Get
            Return mPxIni(Index)
        End Get
    End Property
    Public ReadOnly Property PyIni(ByVal Index As Integer) As Double
        Get
            Return mPyIni(Index)
        End Get
    End Property
    Public ReadOnly Property PxFin(ByVal Index As Integer) As Double
        Get
            Return mPxFin(Index)
        End Get
    End Property
    Public ReadOnly Property PyFin(ByVal Index As Integer) As Double
        Get
            Return mPyFin(Index)
        End Get
    End Property
    Public ReadOnly Property SpessX(ByVal Index As Integer) As Double
        Get
            Return mSpessX(Index)
        End Get
    End Property
    Public ReadOnly Property SpessY(ByVal Index As Integer) As Double
        Get
            Return mSpessY(Index)
        End Get
    End Property


    Public ReadOnly Property FlussoInt() As Double
        Get
            ' Returns 0 unless both halves of the flow exist. The three properties below follow
            ' the same rule.
            If (mFlInt1 Is Nothing) OrElse (mFlInt2 Is Nothing) Then Return 0
            Return mFlInt1.Flusso + mFlInt2.Flusso
        End Get
    End Property
    Public ReadOnly Property FlussoEst() As Double
        Get
            If (mFlEst1 Is Nothing) OrElse (mFlEst2 Is Nothing) Then Return 0
            Return mFlEst1.Flusso + mFlEst2.Flusso
        End Get
    End Property
    Public ReadOnly Property AreaInt() As Double
        Get
            If (mFlInt1 Is Nothing) OrElse (mFlInt2 Is Nothing) Then Return 0
            Return mFlInt1.Area + mFlInt2.Area
        End Get
    End Property
    Public ReadOnly Property AreaEst() As Double
        Get
            If (mFlEst1 Is Nothing) OrElse (mFlEst2 Is Nothing) Then Return 0
            Return mFlEst1.Area + mFlEst2.Area
        End Get
    End Property

    Public Property AreaSb() As Double
        Get
            Return mAreaSB
        End Get
        Set(ByVal Val As Double)
            mAreaSB = Val
        End Set
    End Property
    Public Property Usb() As Double
        Get
            Return mUsb
        End Get
        Set(ByVal Val As Double)
            mUsb = Val
        End Set
    End Property
    Public Overridable Property Bsb() As Byte
        Get
            Return mBsb
        End Get
        Set(ByVal Val As Byte)
            mBsb = Val
        End Set
    End Property
    Public ReadOnly Property Bfin() As Byte
        Get
            Return mBfin
        End Get
    End Property
    Public Property ParInf() As ClsPareteIris
        Get
            Return mParInf
        End Get
        Set(ByVal Val As ClsPareteIris)
            mParInf = Val
            ' Keeps the node's column count equal to the lower wall's layers. nodo must be
            ' assigned before this setter is used.
            nodo.N = mParInf.materiali.Count
        End Set
    End Property
    Public Overridable Property SolDx() As ClsPareteIris
        Get
            Return mSolDx
        End Get
        Set(ByVal Val As ClsPareteIris)
            mSolDx = Val
            ' Setting a slab resets its orientation. Only SolDx also resizes the node rows.
            mSolDx.Orient = 0
            nodo.M = mSolDx.materiali.Count

        End Set
    End Property
    Public Property ParSup() As ClsPareteIris
        Get
            Return mParSup
        End Get
        Set(ByVal Val As ClsPareteIris)
            mParSup = Val
        End Set
    End Property
    Public Property SolSx() As ClsPareteIris
        Get
            Return mSolSx
        End Get
        Set(ByVal Val As ClsPareteIris)
            mSolSx = Val
            mSolSx.Orient = 0

        End Set
    End Property

    Public Property Bcond() As Byte
        Get
            Return mBcond
        End Get
        Set(ByVal Val As Byte)
            mBcond = Val
        End Set
    End Property
    Public Property Bmuffa() As Byte
        Get
            Return mBmuffa
        End Get
        Set(ByVal Val As Byte)
            mBmuffa = Val

        End Set
    End Property
    Public ReadOnly Property TempSupIntMin() As Double
        Get
            Return elFin.TempSupIntMin
        End Get
    End Property
    Public ReadOnly Property TempSup(ByVal Index As Integer) As Double()
        Get
            Return elFin.TempSup(Index)
        End Get
    End Property
    Public ReadOnly Property Xsup(ByVal indTipo As Integer) As Double()
        Get
            Return elFin.Xsup(indTipo)
        End Get
    End Property
    Public ReadOnly Property Cat() As String
        Get
            Return mCat
        End Get
    End Property
    Public ReadOnly Property IndTempSupMin() As List(Of Integer)
        Get
            Return elFin.IndTempSupMin
        End Get
    End Property
    Public Property PsiInt() As Double
        Get
            Try
                ' A zero sum or missing flows fall back to the stored nominal value.
                If mFlInt1.Psi + mFlInt2.Psi = 0 Then
                    Return mPsiInt
                Else
                    Return mFlInt1.Psi + mFlInt2.Psi
                End If
            Catch ex As Exception
                Return mPsiInt
            End Try

        End Get
        Set(ByVal Value As Double)
            mPsiInt = Value
        End Set
    End Property
    Public Property PsiEst() As Double
        Get
            Try
                ' Unlike PsiInt, a zero sum is returned as it is. The stored value is used only
                ' when a flow is missing.
                Return mFlEst1.Psi + mFlEst2.Psi
            Catch ex As Exception
                Return mPsiEst
            End Try

        End Get
        Set(ByVal Value As Double)
            mPsiEst = Value
        End Set
    End Property
    Public ReadOnly Property L2D() As Double
        Get
            Try
                ' Uses the internal flows only.
                Return mFlInt1.L2D + mFlInt2.L2D
            Catch ex As Exception
                Return 0
            End Try

        End Get
    End Property
    Public ReadOnly Property Ai1() As Double
        Get
            Return mAi1
        End Get
    End Property
    Public ReadOnly Property Ai2() As Double
        Get
            Return mAi2
        End Get
    End Property
    Public ReadOnly Property Ae1() As Double
        Get
            Return mAe1
        End Get
    End Property
    Public ReadOnly Property Ae2() As Double
        Get
            Return mAe2
        End Get
    End Property
    Public ReadOnly Property FlInt1() As ClsFlusso
        Get
            Return mFlInt1
        End Get

    End Property
    Public ReadOnly Property FlInt2() As ClsFlusso
        Get
            Return mFlInt2
        End Get

    End Property
    Public ReadOnly Property FlEst1() As ClsFlusso
        Get
            Return mFlEst1
        End Get

    End Property
    Public ReadOnly Property FlEst2() As ClsFlusso
        Get
            Return mFlEst2
        End Get
    End Property


    Public ReadOnly Property Nmat() As Integer
        Get
            Return elFin.Nmat
        End Get

    End Property
    Public ReadOnly Property Bpianta() As Byte
        Get
            Return mBpianta
        End Get
    End Property
    Public Property Rse() As Double
        Get
            Return elFin.Rse
        End Get
        Set(ByVal Value As Double)
            ' DefRs runs after the solver value changes so that values derived from the
            ' resistances follow. The same applies to the three setters below.
            elFin.Rse = Value
            DefRs()
        End Set
    End Property
    Public Property RsiV() As Double
        Get
            Return elFin.RsiV
        End Get
        Set(ByVal Value As Double)
            elFin.RsiV = Value
            DefRs()
        End Set
    End Property
    Public Property RsiOa() As Double
        Get
            Return elFin.RsiOa
        End Get
        Set(ByVal Value As Double)
            elFin.RsiOa = Value
            DefRs()
        End Set
    End Property
    Public Property RsiOb() As Double
        Get
            Return elFin.RsiOb
        End Get
        Set(ByVal Value As Double)
            elFin.RsiOb = Value
            DefRs()
        End Set
    End Property

    Public Property Area() As Double
        Get
            Return mArea
        End Get
        Set(ByVal Value As Double)
            mArea = Value
        End Set
    End Property
    Public Overridable Property Um() As Double
        Get
            Return mUm
        End Get
        Set(ByVal Value As Double)
            mUm = Value
        End Set
    End Property
    Public Property Potenza() As Double
        Get
            Return mPotenza
        End Get
        Set(ByVal Value As Double)
            mPotenza = Value

        End Set
    End Property
    Public ReadOnly Property Rm() As Double
        Get
            ' Um = 0 gives 0 instead of a division error. Example: Um = 0.25 gives Rm = 4.
            If mUm = 0 Then Return 0
            Return 1 / mUm
        End Get
    End Property

    Public Property Mtrl(indX As Integer, indY As Integer) As ClsMateriale
        Get
            Return GetMat(indX, indY)
        End Get
        Set(value As ClsMateriale)
            SetMat(indX, indY, value)
        End Set
    End Property

    Public MustOverride Sub DefRs()
    Protected MustOverride Sub CalcPsi()
    Protected MustOverride Sub ScriviH(ByVal btipo As Byte)
    Protected MustOverride Sub CalcBordoIni(index As Integer)
End Class
