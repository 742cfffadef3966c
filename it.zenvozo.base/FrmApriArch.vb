Imports System.Data.SQLite
''' <summary>
''' Base delle finestre che aprono gli elementi salvati nell'archivio utente (ZenvozoIO.connUte).
''' Elenca le righe della tabella dell'archivio con una casella di scelta: btnApriMany apre ogni
''' riga scelta e la passa al chiamante, btnApri1 apre la riga corrente e la restituisce in Tag.
''' Le finestre derivate danno la query, il nuovo elemento da aprire e la chiamata che lo aggiunge.
''' </summary>
Public Class FrmApriArch

    ''' <summary> Query sull'archivio utente che elenca gli elementi, con le colonne ID e descr </summary>
    Protected Overridable Function ComandoElenco() As SQLiteCommand
        Return Nothing
    End Function
    ''' <summary> Nuovo elemento del tipo della riga, vuoto, su cui viene chiamato Apri </summary>
    Protected Overridable Function NuovoElemento(dr As DataRow) As ClsInvolucro
        Return Nothing
    End Function
    ''' <summary> Passa al chiamante un elemento aperto dall'archivio </summary>
    Protected Overridable Sub AggiungiElemento(el As ClsInvolucro)
    End Sub

    Private Sub FrmApriArch_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Nel Load, dopo i controlli che le finestre derivate aggiungono.
        ZenvozoIO.Prog.ColForm(Me)
        Carica()
    End Sub

    ''' <summary>
    ''' Riempie la griglia. Finché nessun elemento è stato salvato la tabella non esiste e la
    ''' griglia resta vuota. Le colonne di valore si vedono solo se la tabella ha la loro colonna.
    ''' </summary>
    Protected Sub Carica()
        Dim dt As New DataTable
        Try
            dt.Load(ComandoElenco().ExecuteReader)
        Catch ex As SQLiteException When ex.Message Like "*no such table*"
        End Try
        dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {.DefaultValue = False})
        For Each col In {colVal1, colVal2, colVal3}
            col.Visible = col.DataPropertyName <> "" AndAlso dt.Columns.Contains(col.DataPropertyName)
        Next
        GrdArch.DataSource = dt
    End Sub

    ''' <summary> Righe con la casella di scelta spuntata </summary>
    Private Function Scelte() As List(Of DataRow)
        ' La spunta in modifica passa alla tabella solo a fine modifica della cella.
        GrdArch.EndEdit()
        Return CType(GrdArch.DataSource, DataTable).Rows.Cast(Of DataRow).Where(Function(r) CBool(r("chk"))).ToList
    End Function

    Private Function ApriElemento(dr As DataRow) As ClsInvolucro
        Dim el = NuovoElemento(dr)
        el.Apri(ZenvozoIO.connUte, CInt(dr("ID")))
        Return el
    End Function

    Private Sub BtnApriMany_Click(sender As Object, e As EventArgs) Handles btnApriMany.Click
        For Each dr In Scelte()
            AggiungiElemento(ApriElemento(dr))
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnApri1_Click(sender As Object, e As EventArgs) Handles btnApri1.Click
        If GrdArch.CurrentRow Is Nothing Then Exit Sub
        Me.Tag = ApriElemento(CType(GrdArch.CurrentRow.DataBoundItem, DataRowView).Row)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnElimina_Click(sender As Object, e As EventArgs) Handles btnElimina.Click
        Dim righe = Scelte()
        If righe.Count = 0 Then Exit Sub
        If MessageBox.Show("Eliminare dall'archivio gli elementi selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        For Each dr In righe
            NuovoElemento(dr).Elimina(ZenvozoIO.connUte, CInt(dr("ID")))
        Next
        Carica()
    End Sub

End Class
