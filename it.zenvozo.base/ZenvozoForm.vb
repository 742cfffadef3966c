''' <summary>
''' Funzioni comuni per le maschere e le griglie
''' </summary>
Public Module ZenvozoForm

    Public Const WM_SETREDRAW As Integer = 11

    ''' <summary>
    ''' Fa sul controllo del handle hWnd ciò che chiedono i chiamanti del messaggio di Windows
    ''' wMsg: con WM_SETREDRAW (11) e wParam False sospende il disegno e la disposizione del
    ''' controllo, con wParam True li riprende e lo ridisegna
    ''' </summary>
    Public Function SendMessage(hWnd As IntPtr, wMsg As Integer, wParam As Boolean, lParam As Integer) As Integer
        Dim ctrl As Control = Control.FromHandle(hWnd)
        If wMsg <> WM_SETREDRAW OrElse ctrl Is Nothing Then Return 0
        If wParam Then
            ctrl.ResumeLayout()
            ctrl.Refresh()
        Else
            ctrl.SuspendLayout()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Dà ai pulsanti dei controlli, e dei controlli che questi contengono, il colore
    ''' dell'applicazione
    ''' </summary>
    Public Sub ColControlli(ctrls As Control.ControlCollection)
        For Each c As Control In ctrls
            If TypeOf c Is Button Then c.BackColor = ZenvozoIO.Prog.ApplCol
            ColControlli(c.Controls)
        Next
    End Sub

    ''' <summary>
    ''' Carica nella griglia i materiali della categoria catMat: con provDato "ute" quelli
    ''' dell'utente e con provDato "azienda" quelli dell'azienda indicata, dall'archivio
    ''' dell'utente; con gli altri valori quelli della norma provDato, dall'archivio del programma.
    ''' Si tengono i materiali la cui descrizione contiene il filtro. Le colonne della griglia si
    ''' legano ai campi per nome (colDescr a descr, colLambda a lambda, ...); x, sempre 0 nei
    ''' chiamanti, non cambia il caricamento.
    ''' </summary>
    Public Sub CaricaMateriali(grd As DataGridView, catMat As String, azienda As String, provDato As String, filtro As String, x As Integer)
        Dim cmd As IDbCommand
        Dim valori As New List(Of Object) From {catMat}
        If provDato = "ute" OrElse provDato = "azienda" Then
            cmd = ZenvozoIO.connUte.CreateCommand
            If provDato = "ute" Then
                cmd.CommandText = "SELECT * FROM materiali WHERE cat=? AND (azienda IS NULL OR azienda='' OR azienda='UTE')"
            Else
                cmd.CommandText = "SELECT * FROM materiali WHERE cat=? AND azienda=?"
                valori.Add(azienda)
            End If
        Else
            cmd = ZenvozoIO.conn.CreateCommand
            cmd.CommandText = "SELECT * FROM materiali WHERE cat=? AND norma=?"
            valori.Add(provDato)
        End If
        cmd.CommandText &= " AND descr LIKE ? ORDER BY ID"
        valori.Add("%" & filtro & "%")
        For Each v In valori
            ZenvozoIO.AggiungiPar(cmd, Nothing, v)
        Next
        Dim dt As New DataTable
        Using rd As IDataReader = cmd.ExecuteReader
            dt.Load(rd)
        End Using

        Dim campi As New Dictionary(Of String, String) From {{"colCat", "cat"}, {"colDescr", "descr"},
            {"colSpess", "spess"}, {"colRho", "rho"}, {"colLambda", "lambda"}, {"colR", "res"},
            {"colCp", "c"}, {"colMu", "mu"}}
        grd.AutoGenerateColumns = False
        For Each c As DataGridViewColumn In grd.Columns
            If campi.ContainsKey(c.Name) Then c.DataPropertyName = campi(c.Name)
        Next
        grd.DataSource = dt
    End Sub

    ''' <summary>
    ''' Rende numerico il valore di una cella: il numero del testo letto da ZenvozoUtil.Val, x3 se
    ''' la cella è vuota; il numero non scende sotto x1 e, se x2 ≥ x1, non supera x2
    ''' </summary>
    Public Sub ValCella(ByRef valore As Object, x1 As Double, x2 As Double, x3 As Double)
        Dim testo As String = If(valore, "").ToString
        Dim v As Double = If(testo.Trim = "", x3, ZenvozoUtil.Val(testo))
        v = Math.Max(v, x1)
        If x2 >= x1 Then v = Math.Min(v, x2)
        valore = v
    End Sub

    ''' <summary>
    ''' Attiva il doppio buffer del controllo (proprietà protetta DoubleBuffered)
    ''' </summary>
    Public Sub EnableDoubleBuffered(ctrl As Control)
        GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(ctrl, True, Nothing)
    End Sub

    ''' <summary>
    ''' Scrive i nomi dei mesi nelle intestazioni delle righe della griglia, da gennaio nella riga x;
    ''' aggiunge le righe mancanti
    ''' </summary>
    Public Sub MesiGrd(grd As DataGridView, x As Integer)
        If grd.Rows.Count < x + 12 Then grd.Rows.Add(x + 12 - grd.Rows.Count)
        For i As Integer = 1 To 12
            grd.Rows(x + i - 1).HeaderCell.Value = ZenvozoUtil.Mese(i)
        Next
    End Sub

    ''' <summary>
    ''' Mette la casella "seleziona tutti" al centro dell'intestazione della colonna di caselle di
    ''' controllo numero col (0 la prima) della griglia
    ''' </summary>
    Public Sub DisegnaChkSelInGrd(chk As CheckBox, grd As DataGridView, col As Integer)
        Dim colChk As DataGridViewColumn = grd.Columns.OfType(Of DataGridViewCheckBoxColumn).ElementAt(col)
        Dim r As Rectangle = grd.GetCellDisplayRectangle(colChk.Index, -1, False)
        Dim p As New Point(r.X + (r.Width - chk.Width) \ 2, r.Y + (r.Height - chk.Height) \ 2)
        chk.Location = chk.Parent.PointToClient(grd.PointToScreen(p))
        chk.BringToFront()
    End Sub
End Module
