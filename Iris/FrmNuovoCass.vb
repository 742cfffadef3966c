' Opens a chosen bridge record into the caller's `cass` object and sets its climate data. The
' radio buttons store their `Tag` in `tipo`. OK looks up the `ID` of the `ponti` row whose `descr`
' is "SB" plus `tipo`, and calls `cass.Apri` on the open connection. It then copies the month's
' climate values into `cass.cli` and each cavity, and closes with OK. `cass` must be assigned
' before OK is pressed.
Imports System.Data.OleDb
Imports it.zenvozo.base

Public Class FrmNuovoCass
    Public cass As ClsPonteSB
    ''' <summary>
    ''' Stays 0 until a radio button is checked; Tag 2 gives descr 'SB2'.
    ''' </summary>
    Private tipo As Integer
    Sub New()

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata InitializeComponent
        Prog.ColForm(Me)

    End Sub
    Private Sub BtnOK_Click(sender As Object, e As System.EventArgs) Handles BtnOK.Click
        Dim cn As New OleDbConnection
        cn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.Access2003, ZenvozoIO.percorsoAppl & "\DATI\iris.mdb", ZenvozoIO.psswd)
        With cn
            .Open()
            Dim cm As New OleDbCommand(String.Format("SELECT ID FROM ponti WHERE descr='SB{0}'", tipo), cn)
            Dim numP As Integer
            ' Any failure here is caught: it is reported and the form stays open.
            Try
                Dim res As Object = cm.ExecuteScalar
                If res Is Nothing OrElse IsDBNull(res) Then
                    Throw New InvalidOperationException(String.Format("Ponte SB{0} non trovato", tipo))
                End If
                numP = CInt(res)
                ' Runs while the connection is open; the Finally block closes it afterwards.
                cass.Apri(cn, numP)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            Finally
                .Close()
            End Try
        End With
        'Impostazione dati climatici
        With cass.cli
            .IndMese = Prog.CondInt.IndMese80
            .Test = Prog.Clima.Mesi(.IndMese).Te
            ' Converts a percentage to a fraction, e.g. 65 becomes 0.65.
            .UrEst = Prog.Clima.Mesi(.IndMese).Urel / 100
            For Each cv As ClsCavita In cass.Cavita
                ' `Namb` is 1-based, so `Namb` 1 reads index 0 of `Temper` and `Press`.
                cv.T = .Temper(cv.Namb - 1)
                cv.P = .Press(cv.Namb - 1)
            Next
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub BtnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles BtnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub RbtSB0_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbtSB0.CheckedChanged, RbtSB1.CheckedChanged, RbtSB2.CheckedChanged
        Dim rb As RadioButton = sender
        If rb.Checked Then
            ' Unchecking also raises this event, so only the newly checked button sets `tipo`.
            tipo = CType(rb.Tag, Integer)
        End If
    End Sub
End Class
