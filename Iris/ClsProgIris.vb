' Holds a thermal-bridge project made of three observable collections (ParProg walls, FinProg
' windows, Cassonetti) plus the Ponti list, and keeps them consistent. Collection handlers rename
' duplicate Descr values and refuse to edit or remove an item that an entry of Ponti references by
' description; a refused change is put back through a deferred BeginInvoke. CreaDoc builds the
' MigraDoc report by calling the Scrivi methods named in bSelRel, first on this object and then,
' after calculating the selected bridges, on each printable ClsPonte. Progress and tree updates
' reach FrmMainIris through SafeInvoke, because ApriAsync fills the collections on a pool thread.
' Loading reads SQLite or Access files, while saving writes Access only and gives bridges and
' Cassonetti one shared run of IDs.
Imports System.Collections.ObjectModel
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports it.zenvozo.base
Imports MigraDocCore.DocumentObjectModel

Public Class ClsProgIris
    Inherits ClsProg

#Region "proprietà"
    ''' <summary>
    ''' Insieme delle pareti del progetto
    ''' </summary>
    Public WithEvents ParProg As New ObservableCollection(Of ClsPareteIris)

    ''' <summary>
    ''' Insieme delle finistre del progetto
    ''' </summary>
    Public WithEvents FinProg As New ObservableCollection(Of ClsFinestraIris)

    ''' <summary>
    ''' Insieme dei cassonetti presenti
    ''' </summary>
    Public WithEvents Cassonetti As New ObservableCollection(Of ClsPonteSB)

    ''' <summary>
    ''' Archivio dei ponti termici
    ''' </summary>
    Public Ponti As New List(Of ClsPonte)

    ''' <summary>
    ''' Elenco dei report da produrre nella relazione
    ''' </summary>
    Public bSelRel As List(Of String)
#End Region

#Region "collection"
    ''' <summary>
    ''' Imposta i colori dell'applicazione
    ''' </summary>
    Public Overrides Sub ColForm(ByRef frm As Form)

        ' Only the form's own colour and icon are set here; styling of its child controls is
        ' handed to ZenvozoForm.ColControlli.
        frm.BackColor = System.Drawing.Color.White
        frm.Icon = My.Resources.iris
        ZenvozoForm.ColControlli(frm.Controls)

    End Sub
    ''' <summary>
    ''' Clima and CondInt are created here because Apri passes the reader straight to Clima.Apri and
    ''' CondInt.Apri, and the report and save code use them without null checks. The three
    ''' collection handlers are attached now, so each later Add, index assignment or Remove goes
    ''' through the duplicate-name and in-use checks, including those made by ApriAsync while
    ''' loading.
    ''' </summary>
    Sub New()
        ApplCol = ZenvozoGraf.colIris
        Clima = New ClsClima
        CondInt = New ClsCondSup
        ' The handler methods carry no Handles clause, so these AddHandler calls are their only
        ' hookup; the restore lambdas below detach and reattach exactly these delegates.
        AddHandler ParProg.CollectionChanged, AddressOf ParProg_CollectionChanged
        AddHandler FinProg.CollectionChanged, AddressOf FinProg_CollectionChanged
        AddHandler Cassonetti.CollectionChanged, AddressOf Cassonetti_CollectionChanged
    End Sub

    ''' <summary>
    ''' Handles one changed item per event, reading only index 0 of NewItems and OldItems, which
    ''' matches what ObservableCollection raises for Add, Insert, index assignment and Remove. Move
    ''' and Reset fall through the Select with no action. Any exception inside is caught and
    ''' discarded.
    ''' </summary>
    Sub ParProg_CollectionChanged(sender As Object, e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)
        Try
            Select Case e.Action
                Case Specialized.NotifyCollectionChangedAction.Add
                    ' When this event fires the new wall is already in ParProg, so it is counted
                    ' too, and a count above 1 means another wall shares its Descr. Example:
                    ' adding a second "Muro" gives a count of 2, so the newcomer is renamed by
                    ' GetUniqueName before it is hooked.
                    Dim par As ClsPareteIris = e.NewItems(0)
                    If ParProg.Where(Function(x) x.Descr = par.Descr).Count > 1 Then
                        par.Descr = ZenvozoStringhe.GetUniqueName(ParProg, par.Descr)
                    End If
                    ' Hooking PropertyChanged lets Par_PropertyChanged repeat the uniqueness check
                    ' whenever this wall's Descr is edited later.
                    AddHandler par.PropertyChanged, AddressOf Par_PropertyChanged
                ' Replace comes from assigning ParProg(i); by now parN already sits at
                ' e.NewStartingIndex and parV has left the collection.
                Case Specialized.NotifyCollectionChangedAction.Replace
                    Dim parN As ClsPareteIris = e.NewItems(0)
                    Dim parV As ClsPareteIris = e.OldItems(0)
                    Dim ris As DialogResult
                    Dim ripristina As Boolean = False
                    ' A wall is in use when its old Descr matches the wall held in any of the four
                    ' positions ParInf, ParSup, SolDx, SolSx of any bridge. Matching is by
                    ' description, not by object, and the null-conditional lets empty positions
                    ' pass without throwing.
                    If Ponti.SelectMany(Function(po) {po.ParInf, po.ParSup, po.SolDx, po.SolSx}).Any(Function(x) x?.Descr = parV.Descr) Then
                        ' l'elemento è utilizzato, impossibile effettuare modifica
                        ripristina = True
                        ris = MessageBox.Show($"Elemento '{parV.Descr}' utilizzato nel progetto, impossibile modificarlo. Aggiungere una copia?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                        If ris = DialogResult.Yes Then
                            ' The copy is appended later through BeginInvoke on the most recently
                            ' opened form, so the Add runs after this notification returns instead
                            ' of changing the collection inside its own CollectionChanged event,
                            ' which ObservableCollection can refuse. With no open form, nothing is
                            ' queued.
                            Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                            ' This Add is queued before the restore below, so when it runs parN
                            ' still also occupies the replaced slot. The Add branch then counts
                            ' its Descr twice and renames it, and the restore puts parV back in
                            ' that slot, leaving the renamed copy at the end.
                            F?.BeginInvoke(Sub() ParProg.Add(parN))
                        End If
                    Else
                        ' posso modificare la parete
                        ris = MessageBox.Show($"Modificare l'elemento '{parV.Descr}'?", "Modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        ' Accepting keeps parN in the slot; its PropertyChanged hook replaces
                        ' parV's, so only the wall that is in the collection is watched.
                        If ris = DialogResult.Yes Then
                            RemoveHandler parV.PropertyChanged, AddressOf Par_PropertyChanged
                            AddHandler parN.PropertyChanged, AddressOf Par_PropertyChanged
                            ' Replace does not pass through the Add branch, so the uniqueness
                            ' check is run here by calling Par_PropertyChanged directly with a
                            ' "Descr" change.
                            Par_PropertyChanged(parN, New System.ComponentModel.PropertyChangedEventArgs("Descr"))
                        Else
                            ripristina = True
                        End If
                    End If
                    ' A refused or blocked change is undone after this event returns.
                    ' CollectionChanged is detached around the write, so the restoring assignment
                    ' is not seen as a new Replace that would prompt the user again.
                    If ripristina Then
                        Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                        F?.BeginInvoke(Sub()
                                           RemoveHandler ParProg.CollectionChanged, AddressOf ParProg_CollectionChanged
                                           ParProg(e.NewStartingIndex) = parV
                                           AddHandler ParProg.CollectionChanged, AddressOf ParProg_CollectionChanged
                                       End Sub)
                    End If
                ' Remove supplies the wall in OldItems and its former position in
                ' e.OldStartingIndex, which the restore uses to reinsert it where it was.
                Case Specialized.NotifyCollectionChangedAction.Remove
                    Dim parV As ClsPareteIris = e.OldItems(0)
                    Dim ris As DialogResult
                    Dim ripristina As Boolean = False
                    ' Same in-use test as for Replace; a wall that is in use is put back rather
                    ' than deleted.
                    If Ponti.SelectMany(Function(po) {po.ParInf, po.ParSup, po.SolDx, po.SolSx}).Any(Function(x) x?.Descr = parV.Descr) Then
                        ' l'elemento è utilizzato, impossibile eliminarlo
                        ris = MessageBox.Show($"Elemento '{parV.Descr}' utilizzato nel progetto, impossibile eliminarlo.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ripristina = True
                    Else
                        ' posso eliminare l'elemento
                        ris = MessageBox.Show($"Eliminare l'elemento '{parV.Descr}'?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If ris = DialogResult.Yes Then
                            ' Detaching on an accepted removal stops the removed wall's later
                            ' Descr edits from renaming anything against ParProg.
                            RemoveHandler parV.PropertyChanged, AddressOf Par_PropertyChanged
                        Else
                            ripristina = True
                        End If
                    End If
                    If ripristina Then
                        Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                        F?.BeginInvoke(Sub()
                                           RemoveHandler ParProg.CollectionChanged, AddressOf ParProg_CollectionChanged
                                           ' Inserting at the old index restores the list order,
                                           ' so positions used elsewhere, such as the 1-based save
                                           ' IDs taken from IndexOf, are unchanged.
                                           ParProg.Insert(e.OldStartingIndex, parV)
                                           AddHandler ParProg.CollectionChanged, AddressOf ParProg_CollectionChanged
                                       End Sub)
                    End If
            End Select

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Keeps wall descriptions unique when one is edited. The sender is counted among the matches,
    ''' so a count above 1 means a clash. Example: with walls "A" and "B", renaming "B" to "A" gives
    ''' a count of 2, and GetUniqueName picks a new name against ParProg.
    ''' </summary>
    Private Sub Par_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        ' aggiorna la descrizione della parete, dovrà essere unica
        Dim par As ClsPareteIris = sender
        ' Only "Descr" changes matter here; any other property name returns without work.
        If e.PropertyName.Equals("Descr") Then
            Dim cont As Integer = ParProg.Where(Function(pa) pa.Descr = par.Descr).Count
            If cont > 1 Then
                ' Unhooking while Descr is written prevents the rename from raising
                ' PropertyChanged back into this method; the hook is restored straight after.
                RemoveHandler par.PropertyChanged, AddressOf Par_PropertyChanged
                par.Descr = ZenvozoStringhe.GetUniqueName(ParProg, par.Descr)
                AddHandler par.PropertyChanged, AddressOf Par_PropertyChanged
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Add, Replace and Remove handling as for walls, applied to FinProg and
    ''' Fin_PropertyChanged; only the in-use test differs.
    ''' </summary>
    Sub FinProg_CollectionChanged(sender As Object, e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)

        Try
            Select Case e.Action
                Case Specialized.NotifyCollectionChangedAction.Add
                    Dim fin As ClsFinestraIris = e.NewItems(0)
                    If FinProg.Where(Function(x) x.Descr = fin.Descr).Count > 1 Then
                        fin.Descr = ZenvozoStringhe.GetUniqueName(FinProg, fin.Descr)
                    End If
                    AddHandler fin.PropertyChanged, AddressOf Fin_PropertyChanged

                Case Specialized.NotifyCollectionChangedAction.Replace
                    Dim finN As ClsFinestraIris = e.NewItems(0)
                    Dim finV As ClsFinestraIris = e.OldItems(0)
                    Dim ris As DialogResult
                    Dim ripristina As Boolean = False
                    ' A window counts as used when, among the materials of the four wall positions
                    ' of any bridge, a material with cat "SER" has the window's old Descr; the
                    ' null-conditional guards each material entry.
                    If Ponti.SelectMany(Function(po) {po.ParInf, po.ParSup, po.SolDx, po.SolSx}.SelectMany(Function(pa) pa.materiali)).Any(Function(x) x?.cat = "SER" AndAlso x.Descr = finV.Descr) Then
                        ' l'elemento è utilizzato, impossibile effettuare modifica
                        ripristina = True
                        ris = MessageBox.Show($"Elemento '{finV.Descr}' utilizzato nel progetto, impossibile modificarlo. Aggiungere una copia?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                        If ris = DialogResult.Yes Then
                            Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                            ' Queued before the restore, as for walls, so the copy's Descr is
                            ' counted twice when it is appended and the copy gets a unique name.
                            F?.BeginInvoke(Sub() FinProg.Add(finN))
                        End If
                    Else
                        ' posso modificare l'elemento
                        ris = MessageBox.Show($"Modificare l'elemento '{finV.Descr}'?", "Modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If ris = DialogResult.Yes Then
                            RemoveHandler finV.PropertyChanged, AddressOf Fin_PropertyChanged
                            AddHandler finN.PropertyChanged, AddressOf Fin_PropertyChanged
                            ' Runs the window uniqueness check for the replacement, which the
                            ' Replace path would otherwise skip.
                            Fin_PropertyChanged(finN, New System.ComponentModel.PropertyChangedEventArgs("Descr"))
                        Else
                            ripristina = True
                        End If
                    End If

                    If ripristina Then
                        Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                        F?.BeginInvoke(Sub()
                                           RemoveHandler FinProg.CollectionChanged, AddressOf FinProg_CollectionChanged
                                           ' Detached during the write so the restore is not
                                           ' treated as a new Replace.
                                           FinProg(e.NewStartingIndex) = finV
                                           AddHandler FinProg.CollectionChanged, AddressOf FinProg_CollectionChanged
                                       End Sub)
                    End If
                Case Specialized.NotifyCollectionChangedAction.Remove
                    Dim finV As ClsFinestraIris = e.OldItems(0)
                    Dim ris As DialogResult
                    Dim ripristina As Boolean = False
                    ' Removal uses the same materials-based test as Replace.
                    If Ponti.SelectMany(Function(po) {po.ParInf, po.ParSup, po.SolDx, po.SolSx}.SelectMany(Function(pa) pa.materiali)).Any(Function(x) x?.cat = "SER" AndAlso x.Descr = finV.Descr) Then
                        ' la finestra è utilizzata, impossibile eliminarla
                        ris = MessageBox.Show($"Elemento '{finV.Descr}' utilizzato nel progetto, impossibile eliminarlo.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ripristina = True
                    Else
                        ' posso eliminare l'elemento
                        ris = MessageBox.Show($"Eliminare l'elemento '{finV.Descr}'?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If ris = DialogResult.Yes Then
                            RemoveHandler finV.PropertyChanged, AddressOf Fin_PropertyChanged
                        Else
                            ripristina = True
                        End If
                    End If
                    If ripristina Then
                        Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                        F?.BeginInvoke(Sub()
                                           RemoveHandler FinProg.CollectionChanged, AddressOf FinProg_CollectionChanged
                                           ' Reinserting at e.OldStartingIndex keeps FinProg in
                                           ' its former order, which SalvaAsync turns into 1-based
                                           ' IDs.
                                           FinProg.Insert(e.OldStartingIndex, finV)
                                           AddHandler FinProg.CollectionChanged, AddressOf FinProg_CollectionChanged
                                       End Sub)
                    End If
            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same rename rule as Par_PropertyChanged, scoped to FinProg; the unhook around the write
    ''' keeps the rename from re-entering.
    ''' </summary>
    Private Sub Fin_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        ' aggiorna la descrizione della finestra, dovrà essere unica
        Dim fin As ClsFinestraIris = sender
        If e.PropertyName.Equals("Descr") Then
            Dim cont As Integer = FinProg.Where(Function(f) f.Descr = fin.Descr).Count
            If cont > 1 Then
                RemoveHandler fin.PropertyChanged, AddressOf Fin_PropertyChanged
                fin.Descr = ZenvozoStringhe.GetUniqueName(FinProg, fin.Descr)
                AddHandler fin.PropertyChanged, AddressOf Fin_PropertyChanged
            End If
        End If

    End Sub

    ''' <summary>
    ''' Besides the checks shared with walls and windows, keeps the "ndCompSB" tree node in step
    ''' with Cassonetti. An accepted Add appends a child node and an accepted Remove deletes the
    ''' child at the same index, so the node's children must stay in collection order.
    ''' </summary>
    Sub Cassonetti_CollectionChanged(sender As Object, e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)

        ' chiamato ogni qualvolta si variano i cassonetti
        ' The tree is read when used, on the main form's thread: ApriAsync adds boxes from a pool
        ' thread, where FrmMainIris would be a new hidden form of that thread.
        Dim trAss As Func(Of TreeNode) = Function() FrmMainIris.TrvProg.Nodes(0).Nodes("ndComp").Nodes("ndCompSB")

        Try
            Select Case e.Action
                Case Specialized.NotifyCollectionChangedAction.Add
                    Dim pon As ClsPonteSB = e.NewItems(0)
                    If Cassonetti.Where(Function(p) p.Descr = pon.Descr).Count > 1 Then
                        pon.Descr = ZenvozoStringhe.GetUniqueName(Cassonetti, pon.Descr)
                    End If
                    ' The node is added after any rename, so it shows the final unique Descr.
                    ' SafeInvoke runs the lambda synchronously on the FrmMainIris thread and drops
                    ' it when that form is not open or has no handle yet, in which case the tree
                    ' gets no node for this item.
                    SafeInvoke(Sub() trAss().Nodes.Add(New TreeNode() With {.Text = pon.Descr, .Name = "ndPonte", .Tag = "SB"}))
                    AddHandler pon.PropertyChanged, AddressOf Cas_PropertyChanged
                Case Specialized.NotifyCollectionChangedAction.Replace
                    Dim casN As ClsPonteSB = e.NewItems(0)
                    Dim casV As ClsPonteSB = e.OldItems(0)
                    Dim ris As DialogResult
                    Dim ripristina As Boolean = False
                    ' A Cassonetti item is in use when a bridge has Bsb = 1 and its DescrSb equals
                    ' the item's old Descr.
                    If Ponti.Any(Function(x) x.Bsb = 1 AndAlso x.DescrSb = casV.Descr) Then
                        ' l'elemento è utilizzato, impossibile effettuare modifica
                        ripristina = True
                        ris = MessageBox.Show($"Elemento '{casV.Descr}' utilizzato nel progetto, impossibile modificarlo. Aggiungere una copia?", "!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                        If ris = DialogResult.Yes Then
                            Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                            ' Queued before the restore, like the wall and window copies, so the
                            ' Add branch renames the copy and appends a tree node for it.
                            F?.BeginInvoke(Sub() Cassonetti.Add(casN))
                        End If
                    Else
                        ' posso modificare l'elemento
                        ris = MessageBox.Show($"Modificare l'elemento '{casV.Descr}'?", "Modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If ris = DialogResult.Yes Then
                            RemoveHandler casV.PropertyChanged, AddressOf Cas_PropertyChanged
                            AddHandler casN.PropertyChanged, AddressOf Cas_PropertyChanged
                            ' Runs the uniqueness check for the replacement item directly, since
                            ' Replace skips the Add branch.
                            Cas_PropertyChanged(casN, New System.ComponentModel.PropertyChangedEventArgs("Descr"))
                        Else
                            ripristina = True
                        End If
                    End If

                    If ripristina Then
                        Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                        F?.BeginInvoke(Sub()
                                           RemoveHandler Cassonetti.CollectionChanged, AddressOf Cassonetti_CollectionChanged
                                           ' Restores the old item without raising
                                           ' CollectionChanged, so the tree, which Replace never
                                           ' touched, still matches the collection.
                                           Cassonetti(e.NewStartingIndex) = casV
                                           AddHandler Cassonetti.CollectionChanged, AddressOf Cassonetti_CollectionChanged
                                       End Sub)
                    End If
                Case Specialized.NotifyCollectionChangedAction.Remove
                    Dim casV As ClsPonteSB = e.OldItems(0)
                    Dim ris As DialogResult
                    Dim ripristina As Boolean = False
                    ' Same Bsb and DescrSb test as for Replace.
                    If Ponti.Any(Function(x) x.Bsb = 1 AndAlso x.DescrSb = casV.Descr) Then
                        ' l'elemento è utilizzato, impossibile eliminarlo
                        ris = MessageBox.Show($"Elemento '{casV.Descr}' utilizzato nel progetto, impossibile eliminarlo.", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ripristina = True
                    Else
                        ' posso eliminare l'elemento
                        ris = MessageBox.Show($"Eliminare l'elemento '{casV.Descr}'?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If ris = DialogResult.Yes Then
                            RemoveHandler casV.PropertyChanged, AddressOf Cas_PropertyChanged
                            ' The tree child is removed by the index the item had in Cassonetti,
                            ' which is correct only while the children mirror the collection
                            ' order; the parent node is then selected.
                            trAss().Nodes.RemoveAt(e.OldStartingIndex)
                            FrmMainIris.TrvProg.SelectedNode = trAss()
                        Else
                            ripristina = True
                        End If
                    End If
                    If ripristina Then
                        Dim F As Form = Application.OpenForms.Cast(Of Form).LastOrDefault
                        F?.BeginInvoke(Sub()
                                           RemoveHandler Cassonetti.CollectionChanged, AddressOf Cassonetti_CollectionChanged
                                           ' Reinsertion with the handler detached adds no tree
                                           ' node, matching the node that a refused deletion never
                                           ' removed.
                                           Cassonetti.Insert(e.OldStartingIndex, casV)
                                           AddHandler Cassonetti.CollectionChanged, AddressOf Cassonetti_CollectionChanged
                                       End Sub)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same rename rule, scoped to Cassonetti; the item's tree node text is not changed here.
    ''' </summary>
    Private Sub Cas_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        ' aggiorna la descrizione del cassonetto, dovrà essere unica
        Dim cas As ClsPonteSB = sender
        If e.PropertyName.Equals("Descr") Then
            Dim cont As Integer = Cassonetti.Where(Function(c) c.Descr = cas.Descr).Count
            If cont > 1 Then
                RemoveHandler cas.PropertyChanged, AddressOf Cas_PropertyChanged
                cas.Descr = ZenvozoStringhe.GetUniqueName(Cassonetti, cas.Descr)
                AddHandler cas.PropertyChanged, AddressOf Cas_PropertyChanged
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs an action on the thread of the first open FrmMainIris, found through
    ''' Application.OpenForms rather than the default instance. Invoke blocks until the action
    ''' finishes, so values the lambda captures are read before the caller moves on. With no such
    ''' form, or before its handle exists, the action is dropped without notice.
    ''' </summary>
    Private Sub SafeInvoke(azione As Action)
        Dim frm As FrmMainIris = Application.OpenForms.OfType(Of FrmMainIris).FirstOrDefault
        If frm IsNot Nothing AndAlso frm.IsHandleCreated Then
            frm.Invoke(azione)
        End If
    End Sub
#End Region

#Region "documenti"
    ''' <summary>
    ''' Crea il documento della relazione dei ponti termici
    ''' </summary>
    Overrides Function CreaDoc() As Document

        ' UseCmykColor makes MigraDoc render the document's colours in CMYK.
        Dim doc As Document = New Document
        doc.UseCmykColor = True

        ' All content, including every page break, goes into this one section; DefinisciStili runs
        ' on it before anything else is added.
        Dim sec As Section = doc.AddSection()
        DefinisciStili(sec)

        ' questo è il titolo 
        Dim t As MigraDocCore.DocumentObjectModel.Tables.Table = sec.AddTable()
        ' Title table: one shaded 17 cm column and one row, with the heading text split over two
        ' lines by vbCrLf.
        t.AddColumn("17cm").Shading.Color = ZenvozoRtfRep.lightGray
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        Dim r As MigraDocCore.DocumentObjectModel.Tables.Row = t.AddRow()
        r(0).AddParagraph($"RELAZIONE DI PROGETTO DEI PONTI TERMICI - {vbCrLf}ANALISI AGLI ELEMENTI FINITI").Style = "Heading1"

        ' Report sections are found by reflection: each name in bSelRel becomes "Scrivi" & name,
        ' looked up as a public method on the runtime type, so overrides like ScriviLegenda are
        ' found. Unmatched names are skipped without notice, and bSelRel's order sets the order in
        ' the document. Example: {"Clima", "ElencoPon"} calls ScriviClima, then ScriviElencoPon.
        ' bSelRel must be set before CreaDoc, since For Each over Nothing throws.
        Dim LMet As New List(Of System.Reflection.MethodInfo)
        ' compone la lista delle relazioni indicate 
        For Each st In bSelRel
            Dim m As System.Reflection.MethodInfo = Me.GetType().GetMethod("Scrivi" & st)
            If m IsNot Nothing Then
                LMet.Add(m)
            End If
        Next

        ' scrive le intestazioni (generale e singole strutture)
        For Each m In LMet
            ' Each matched method is called with the Section as its single argument; a method
            ' whose parameters don't fit makes Invoke throw.
            m.Invoke(Me, New Object() {sec})
        Next
        ' concluso

        ' effettua il calcolo dei ponti termici abilitati
        Dim PonDaCalc = Ponti.Where(Function(x) x.bRel And x.FlussoEst + x.FlussoInt = 0).ToList
        ' concluso il preparativo
        Dim totPon As Integer = PonDaCalc.Count
        ' PonDaCalc holds only bridges flagged bRel whose FlussoEst and FlussoInt add up to zero;
        ' a bridge with a nonzero sum is not recalculated here but can still be printed below.
        ' cont counts bridges handled so far and is 1-based inside the loop.
        Dim cont As Integer = 0
        ' preliminare dei ponti da calcolare
        SafeInvoke(Sub()
                       ' Tree painting is suspended for the calculation loop and resumed by
                       ' EndUpdate before the printing loop.
                       FrmMainIris.TrvProg.BeginUpdate()
                       FrmMainIris.prbCalc.Value = 0
                       FrmMainIris.prbCalc.Maximum = totPon
                       FrmMainIris.prbCalc.Visible = True
                   End Sub)
        ' concluso
        For Each pon In PonDaCalc
            cont = cont + 1
            ' In questa fase devono già essere definiti gli archivi già analizzati per il calcolo
            Dim varI As Integer = Ponti.IndexOf(pon)

            SafeInvoke(Sub()
                           ' The label reads cont inside the lambda; because SafeInvoke waits for
                           ' the UI thread, the text shows this iteration's value.
                           FrmMainIris.lblIDpon.Text = $"Calcolo ponte {cont} di {totPon}"
                           FrmMainIris.prbCalc.Value = cont
                           FrmMainIris.lblIDpon.Refresh()
                           FrmMainIris.prbCalc.Refresh()
                       End Sub)
            ' Only a bridge whose VerificaPonte array is all -1 is calculated; any other value
            ' skips it with no message, and an empty array passes because All is true on an empty
            ' sequence.
            Dim nodiNC As Integer() = pon.VerificaPonte
            If nodiNC.All(Function(x) x = -1) Then
                pon.Calcola()
                SafeInvoke(Sub()
                               ' Abilita il punto in elenco alla scheda TreeView
                               Dim trPon As TreeNode = FrmMainIris.TrvProg.Nodes(0).Nodes("ndPonti")
                               ' The bridge's index in Ponti is used as the child index under
                               ' "ndPonti", which requires that node's children to follow Ponti's
                               ' order. The two result nodes are added only when the child has
                               ' none, so repeated runs do not duplicate them.
                               Dim trNode As TreeNode = trPon.Nodes(varI)
                               If trNode.Nodes.Count = 0 Then
                                   ' aggiunge un nodo risultati fittizio, si leggeranno dopo.
                                   trNode.Nodes.Add(New TreeNode("Risultati") With {.Name = "ndRis", .Tag = pon.Cat})
                                   ' aggiunge un nodo relazione dove verrà stampata la relazione del ponte.
                                   trNode.Nodes.Add(New TreeNode("Relazione") With {.Name = "ndRel"})
                               End If
                               ' concluso il nodo relativo alla relazione o risultati
                               ' espande il treenode per il modello.
                               trNode.Expand()
                               ' concluso
                           End Sub)
            End If

        Next
        ' fine calcolo ponti

        ' adesso stampa le relazioni
        Dim LMet2 As New List(Of System.Reflection.MethodInfo)
        ' compone la lista delle relazioni indicate 
        For Each st In bSelRel
            ' Second lookup with the same names, this time on ClsPonte: a name can match on the
            ' project class, on ClsPonte or on both, and it runs once in each pass where it
            ' matches.
            Dim m As System.Reflection.MethodInfo = GetType(ClsPonte).GetMethod("Scrivi" & st)
            If m IsNot Nothing Then
                LMet2.Add(m)
            End If
        Next

        ' seleziona i ponti termici da stampare
        Dim PonDaStamp = (From plx In Ponti Where plx.bRel AndAlso plx.VerificaPonte.All(Function(y) y = -1)).ToList
        ' concluso il preparativo
        totPon = PonDaStamp.Count
        ' The printing set is rebuilt from all of Ponti, flagged bRel and passing VerificaPonte,
        ' so it also holds bridges that the calculation skipped because their flux sum was
        ' nonzero. cont restarts, so progress and headings number from 1.
        cont = 0
        ' preliminare dei ponti da stampare
        SafeInvoke(Sub()
                       ' Resumes tree painting suspended before the calculation loop; the progress
                       ' bar is reset and sized for the printing pass.
                       FrmMainIris.TrvProg.EndUpdate()
                       FrmMainIris.prbCalc.Value = 0
                       FrmMainIris.prbCalc.Maximum = totPon
                       FrmMainIris.prbCalc.Refresh()
                   End Sub)
        ' concluso
        For Each pon In PonDaStamp
            cont = cont + 1

            SafeInvoke(Sub()
                           ' Same synchronous update as in the calculation loop, so the number
                           ' shown matches the "Ponte {cont}" heading written below.
                           FrmMainIris.lblIDpon.Text = $"Relazione ponte {cont} di {totPon}"
                           FrmMainIris.prbCalc.Value = cont
                           FrmMainIris.lblIDpon.Refresh()
                           FrmMainIris.prbCalc.Refresh()
                       End Sub)
            ' incomincia a mettere una nuova pagina per ogni ponte analizzato
            sec.AddPageBreak()
            ' inizia a scrivere la relazione del ponte e non le intestazioni delle varie tabelle
            sec.AddParagraph($"Ponte {cont}: {pon.Descr}").Style = "Heading3"
            ' scrive le sezioni richieste del ponte
            For Each m In LMet2
                ' Each selected ClsPonte method is invoked on the bridge itself and writes into
                ' the shared section after that bridge's heading.
                m.Invoke(pon, New Object() {sec})
            Next
        Next

        ' finalmente conclude
        SafeInvoke(Sub()
                       ' Hides the progress bar and clears the label once both passes end.
                       FrmMainIris.prbCalc.Visible = False
                       FrmMainIris.lblIDpon.Text = ""
                   End Sub)
        ' The footer is defined after all content, on the same single section.
        DefinisciFooter(sec)
        Return doc

    End Function

    ''' <summary>
    ''' Extends the legend table started by MyBase.ScriviLegenda with rows read from the "legenda"
    ''' table of ZenvozoIO.dsZenvozo, then ends the page.
    ''' </summary>
    Public Overrides Sub ScriviLegenda(ByRef sec As Section)
        MyBase.ScriviLegenda(sec)
        ' cerca la tabella legenda
        Dim t = sec.LastTable
        Dim dt As DataTable = ZenvozoIO.dsZenvozo.Tables("legenda")

        Dim cont = 0

        ' The sequence is 1–11, -1, 13–21, -1, 23–25: 25 rows, with -1 marking a spacer row. Data
        ' row i reads dt.Rows(i - 1), so legend rows 12 and 22 (indexes 11 and 21) are never
        ' printed.
        For Each i As Integer In Enumerable.Range(1, 11).Concat({-1}).Concat(Enumerable.Range(13, 9)).Concat({-1}).Concat(Enumerable.Range(23, 3))
            t.AddRow()
            cont = cont + 1

            If i < 0 Then
                ' Spacer rows get no border and transparent shading, splitting the legend into
                ' three visual groups.
                t.Rows(cont).Borders.Width = 0
                t.Rows(cont).Shading.Color = Colors.Transparent
            Else
                ' recupera i dati dalla tabella 
                Dim dr As DataRow = CType(dt.Rows(i - 1), DataRow)

                ' scrive il codice
                Dim cl As Color = Color.Parse(dr("Colore").ToString)
                t(cont, 0).AddParagraph(dr("Grandezza").ToString)
                With t(cont, 1).AddParagraph()
                    ' The symbol uses the font named in the row's "Font" column, and the subscript
                    ' uses the "ped" style.
                    .AddFormattedText(dr("Simbolo").ToString, New Font(dr("Font").ToString))
                    .AddFormattedText(dr("Pedice").ToString, "ped")
                    .Format.Font.Color = cl
                End With
                ' scrive l'unità di misura
                t(cont, 2).AddParagraph(dr("Unità di misura").ToString)
            End If
        Next

        sec.AddParagraph()
        sec.AddPageBreak()

    End Sub

    ''' <summary>
    ''' After the base climate output, adds a monthly table: three header cells built from the first
    ''' three legenda rows, then one row per month from Clima.Mesi(1) to Clima.Mesi(12).
    ''' </summary>
    Public Overrides Sub ScriviClima(ByRef sec As Section)

        MyBase.ScriviClima(sec)

        Dim dt As DataTable = ZenvozoIO.dsZenvozo.Tables("legenda")
        ' scrive il clima nella nuova sezione 
        sec.AddParagraph()
        Dim tbDati As Tables.Table = sec.AddTable
        tbDati.Borders.Width = 1
        tbDati.Rows.VerticalAlignment = Tables.VerticalAlignment.Center

        ' Widths are 2 cm for the month name plus three 1.25 cm value columns, 5.75 cm in total.
        tbDati.AddColumn("2cm").Shading.Color = ZenvozoRtfRep.lightGray
        For i As Integer = 1 To 3
            tbDati.AddColumn("1.25cm").Format.Alignment = ParagraphAlignment.Right
        Next

        Dim r As Tables.Row = tbDati.AddRow
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Alignment = ParagraphAlignment.Center
        For s As Integer = 1 To 3
            With r(s).AddParagraph
                ' Header cell s (1 to 3) uses legenda row s - 1, so the columns show the symbols
                ' of legend rows 1, 2 and 3, each with its unit on a second line.
                .AddFormattedText(dt.Rows(s - 1)("Simbolo").ToString, New Font(CType(dt.Rows(s - 1)("Font").ToString, String)))
                .AddFormattedText(dt.Rows(s - 1)("Pedice").ToString, "ped")
                .AddText($"{vbCrLf}[{dt.Rows(s - 1)("Unità di misura").ToString}]")
            End With
        Next
        ' Scrive il clima
        For mm As Integer = 1 To 12
            r = tbDati.AddRow
            r(0).AddParagraph(ZenvozoUtil.Mese(mm))
            ' Te is printed with one decimal, Press as an integer, Urel with one decimal.
            r(1).AddParagraph(Clima.Mesi(mm).Te.ToString("0.0"))
            r(2).AddParagraph(Clima.Mesi(mm).Press.ToString("0"))
            r(3).AddParagraph(Clima.Mesi(mm).Urel.ToString("0.0"))
        Next
        ' concluso

        sec.AddParagraph()
        sec.AddPageBreak()

    End Sub

    Public Overrides Sub ScriviDatiEdif(ByRef sec As Section)

        MyBase.ScriviDatiEdif(sec)
        ' The table of limit transmittances is skipped only when Clima.IndNorma is zero or more
        ' and TipoInterv is NuovaCons; any other combination writes it.
        If Clima.IndNorma >= 0 AndAlso TipoInterv = TipoIntervento.NuovaCons Then Exit Sub

        ' scrive le trasmittanze limite nella sezione
        sec.AddParagraph()
        Dim tbDati As Tables.Table = sec.AddTable
        tbDati.Borders.Width = 1
        tbDati.Rows.VerticalAlignment = Tables.VerticalAlignment.Center

        ' A 10 cm label column plus three 2.33 cm value columns gives 16.99 cm, close to the 17 cm
        ' title table.
        tbDati.AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
        For i As Integer = 0 To 2
            tbDati.AddColumn("2.33cm").Format.Alignment = ParagraphAlignment.Center
        Next

        Dim r As Tables.Row = tbDati.AddRow
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r(1).AddParagraph("Coperture")
        r(2).AddParagraph("Pareti")
        r(3).AddParagraph("Pavimenti")

        r = tbDati.AddRow

        ' Brif picks which row follows the header, Urif values or Ulim values; index 0, 1 and 2 of
        ' either array feed the Coperture, Pareti and Pavimenti columns.
        If Brif Then
            ' scrive le trasmittanze di riferimento 
            With r(0).AddParagraph()
                .AddText("Trasmittanza dell'edificio di riferimento U")
                .AddFormattedText("rif", "ped")
                .AddText(" [W/m²K]")
            End With
            For i As Integer = 0 To 2
                r(i + 1).AddParagraph(Urif(i).ToString("0.00"))
            Next

        Else
            ' scrive le trasmittanze Ulim
            With r(0).AddParagraph()
                .AddText("Trasmittanza massima requisiti minimi U")
                .AddFormattedText("lim", "ped")
                .AddText(" [W/m²K]")
            End With
            For i As Integer = 0 To 2
                r(i + 1).AddParagraph(Ulim(i).ToString("0.00"))
            Next

        End If

        ' With Bdetr set, a further row prints Udetr with the same index-to-column mapping.
        If Bdetr Then
            ' scrive le trasmittanze Ubonus
            r = tbDati.AddRow
            With r(0).AddParagraph
                .AddText("Trasmittanza massima detrazioni fiscali U")
                .AddFormattedText("bonus", "ped")
                .AddText(" [W/m²K]")
            End With
            For i As Integer = 0 To 2
                r(i + 1).AddParagraph(Udetr(i).ToString("0.00"))
            Next

        End If

        sec.AddParagraph()
        sec.AddPageBreak()

    End Sub

    ''' <summary>
    ''' Scrive l'elenco dei componenti inseriti
    ''' </summary>
    Public Sub ScriviElencoArch(ByRef sec As Section)

        ' Writes nothing, not even the heading, when all three collections are empty; otherwise
        ' each sub-table appears only for a non-empty collection.
        If Not ParProg.Any AndAlso Not FinProg.Any AndAlso Not Cassonetti.Any Then Exit Sub

        sec.AddParagraph("ELENCO COMPONENTI", "Heading2")

        If ParProg.Any Then
            sec.AddParagraph()
            sec.AddParagraph("Elementi opachi", "Heading3")

            Dim t As Tables.Table = sec.AddTable
            t.Borders.Width = 1
            t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
            ' The four columns sum to 1 + 10 + 3 + 3 = 17 cm; the first holds the 1-based row
            ' number and is shaded.
            t.AddColumn("1cm")
            t.Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
            t.Columns(0).Format.Alignment = ParagraphAlignment.Center
            t.AddColumn("10cm").Format.Alignment = ParagraphAlignment.Left
            t.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Center
            t.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Center

            Dim r As Tables.Row = t.AddRow
            r.Shading.Color = ZenvozoRtfRep.lightGray
            r.Format.Alignment = ParagraphAlignment.Center
            r(1).AddParagraph("Descrizione")
            r(2).AddParagraph($"U{vbCrLf}[W/m²K]")
            r(3).AddParagraph($"s{vbCrLf}[m]")

            ' Numbering restarts at 1 for each table and follows collection order.
            Dim i As Integer = 0
            For Each par As ClsPareteIris In ParProg
                i = i + 1
                r = t.AddRow
                r(0).AddParagraph(i.ToString)
                r(1).AddParagraph(par.Descr)
                r(2).AddParagraph(par.U.ToString("0.000"))
                r(3).AddParagraph(par.Spess.ToString("0.000"))

            Next

        End If


        If FinProg.Any Then
            sec.AddParagraph()
            sec.AddParagraph("Elementi trasparenti", "Heading3")

            Dim t As Tables.Table = sec.AddTable
            t.Borders.Width = 1
            t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
            t.AddColumn("1cm")
            t.Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
            t.Columns(0).Format.Alignment = ParagraphAlignment.Center
            t.AddColumn("10cm").Format.Alignment = ParagraphAlignment.Left
            t.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Center
            t.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Center

            Dim r As Tables.Row = t.AddRow
            r.Shading.Color = ZenvozoRtfRep.lightGray
            r.Format.Alignment = ParagraphAlignment.Center
            r(1).AddParagraph("Descrizione")
            ' The window table labels the U header with subscript "w"; values still come from
            ' fin.U and fin.Spess with three decimals.
            With r(2).AddParagraph("U")
                .AddFormattedText("w", "ped")
                .AddText($"{vbCrLf}[W/m²K]")
            End With
            r(3).AddParagraph($"s{vbCrLf}[m]")
            Dim i As Integer = 0
            For Each fin As ClsFinestraIris In FinProg
                i = i + 1
                r = t.AddRow
                r(0).AddParagraph(i.ToString)
                r(1).AddParagraph(fin.Descr)
                r(2).AddParagraph(fin.U.ToString("0.000"))
                r(3).AddParagraph(fin.Spess.ToString("0.000"))

            Next

        End If

        If Cassonetti.Any Then
            sec.AddParagraph()
            sec.AddParagraph("Cassonetti", "Heading3")

            Dim t As Tables.Table = sec.AddTable
            t.Borders.Width = 1
            t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
            t.AddColumn("1cm")
            t.Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
            t.Columns(0).Format.Alignment = ParagraphAlignment.Center
            t.AddColumn("10cm").Format.Alignment = ParagraphAlignment.Left
            t.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Center
            t.AddColumn("3cm").Format.Alignment = ParagraphAlignment.Center

            Dim r As Tables.Row = t.AddRow
            r.Shading.Color = ZenvozoRtfRep.lightGray
            r.Format.Alignment = ParagraphAlignment.Center
            r(1).AddParagraph("Descrizione")
            r(2).AddParagraph($"U{vbCrLf}[W/m²K]")
            ' The Cassonetti table shows Um and Area in place of U and thickness.
            r(3).AddParagraph($"A{vbCrLf}[m²]")
            Dim i As Integer = 0
            For Each cas As ClsPonteSB In Cassonetti
                i = i + 1
                r = t.AddRow
                r(0).AddParagraph(i.ToString)
                r(1).AddParagraph(cas.Descr)
                r(2).AddParagraph(cas.Um.ToString("0.000"))
                r(3).AddParagraph(cas.Area.ToString("0.000"))

            Next

        End If


    End Sub

    ''' <summary>
    ''' Scrive i dettagli di tutti gli elementi opachi inseriti
    ''' </summary>
    Public Sub ScriviDettaglioOpa(ByRef sec As Section)

        ' Nothing is written when there are no walls. Each wall gets a heading and ScriviPar's
        ' output, and a page break separates walls but none follows the last, so the next section
        ' starts its own page.
        If Not ParProg.Any Then Exit Sub
        sec.AddPageBreak()
        sec.AddParagraph("DETTAGLIO ELEMENTI OPACHI", "Heading2")

        ' i starts at 0, the Integer default, and becomes the 1-based wall number inside the loop.
        Dim i As Integer
        For Each par As ClsPareteIris In ParProg
            i = i + 1
            sec.AddParagraph()
            sec.AddParagraph($"Struttura {i.ToString}: {par.Descr}").Style = "Heading4"
            par.ScriviPar(sec)
            ' controlla se cambiare pagina
            If i < ParProg.Count Then sec.AddPageBreak()

        Next

    End Sub

    ''' <summary>
    ''' Scrive i dettagli di tutti i cassonetti inseriti
    ''' </summary>
    Public Sub ScriviDettaglioSB(ByRef sec As Section)

        ' Same layout as ScriviDettaglioOpa for Cassonetti; each item writes its own details and
        ' then its material descriptions.
        If Not Cassonetti.Any Then Exit Sub
        sec.AddPageBreak()
        sec.AddParagraph("DETTAGLIO CASSONETTI", "Heading2")

        Dim i As Integer = 0
        For Each pon As ClsPonteSB In Cassonetti
            i = i + 1
            sec.AddParagraph()
            sec.AddParagraph($"Cassonetto {i.ToString}: {pon.Descr}").Style = "Heading4"
            pon.ScriviDettaglioPon(sec)
            pon.ScriviDescrMat(sec)
            ' controlla se cambiare pagina
            If i < Cassonetti.Count Then sec.AddPageBreak()

        Next

    End Sub

    ''' <summary>
    ''' Scrive l'elenco dei ponti termici
    ''' </summary>
    Public Sub ScriviElencoPon(ByRef sec As Section)

        ' Unlike ScriviElencoArch, this list is always written: with no printable bridge the table
        ' has only its header row.
        sec.AddPageBreak()
        sec.AddParagraph("ELENCO PONTI TERMICI", "Heading2")

        Dim t As Tables.Table = sec.AddTable
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        t.AddColumn("1cm")
        t.Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
        t.Columns(0).Format.Alignment = ParagraphAlignment.Center
        ' Widths 1 + 8 + 1.5 + 3.25 + 3.25 give 17 cm, matching the other tables.
        t.AddColumn("8cm").Format.Alignment = ParagraphAlignment.Left
        t.AddColumn("1.5cm").Format.Alignment = ParagraphAlignment.Left
        t.AddColumn("3.25cm").Format.Alignment = ParagraphAlignment.Right
        t.AddColumn("3.25cm").Format.Alignment = ParagraphAlignment.Right

        Dim r As Tables.Row = t.AddRow
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Alignment = ParagraphAlignment.Center
        r(1).AddParagraph("Descrizione")
        r(2).AddParagraph("Tipo")
        With r(3).AddParagraph
            .AddFormattedText("Y", "sym")
            .AddFormattedText("i", "ped")
            .AddText($"{vbCrLf}[W/mK]")
        End With
        With r(4).AddParagraph
            .AddFormattedText("Y", "sym")
            .AddFormattedText("e", "ped")
            .AddText($"{vbCrLf}[W/mK]")
        End With
        Dim i As Integer = 0
        ' The filter is the same condition CreaDoc uses for printing, bRel with all VerificaPonte
        ' values equal to -1, so row numbers follow Ponti order among the bridges that pass. When
        ' reached through CreaDoc, this table is written before that method's calculation loop.
        For Each pon As ClsPonte In Ponti _
                .Where(Function(x)
                           If x.bRel Then
                               Return x.VerificaPonte.All(Function(y) y = -1)
                           Else
                               Return False
                           End If
                       End Function)
            i = i + 1
            r = t.AddRow
            r(0).AddParagraph(i.ToString)
            r(1).AddParagraph(pon.Descr)
            r(2).AddParagraph(pon.Cat)
            r(3).AddParagraph(pon.PsiInt.ToString("0.000"))
            r(4).AddParagraph(pon.PsiEst.ToString("0.000"))

        Next

    End Sub

#End Region

    ''' <summary>
    ''' Legge i dati del clima e condizioni interne dalla riga di database
    ''' </summary>
    Public Overrides Sub Apri(DR As IDataReader)

        ' Reads only the reader's current row, so the caller must have positioned it with Read.
        ' The base fields are read first, then Clima and CondInt from the same row.
        MyBase.Apri(DR)

        Clima.Apri(DR)
        CondInt.Apri(DR)

    End Sub

    ''' <summary>
    ''' Apre il progetto da un archivio SQLite
    ''' </summary>
    Public Overrides Async Function ApriAsync(cnn As SQLiteConnection) As Task(Of ClsProg)

        ' The connection is opened on the caller's context and the reading runs on a pool thread
        ' through Task.Run; ConfigureAwait(False) lets the Finally and Return continue there too.
        ' Me is returned even after an error, holding whatever was loaded by then.
        Await cnn.OpenAsync()
        Try
            Await Task.Run(Sub()
                               Anagr.Apri(cnn)
                               Dim cmd As New SQLiteCommand("SELECT * FROM prog", cnn)
                               Dim dr As SQLiteDataReader = cmd.ExecuteReader()
                               ' The first row of prog supplies the project data read by Apri.
                               dr.Read()
                               Apri(dr)
                               dr.Close()
                               cmd.CommandText = "SELECT * FROM ponti ORDER BY ID"
                               dr = cmd.ExecuteReader()
                               While dr.Read()
                                   ' NuovoPonte builds the bridge for the row's category, and rows
                                   ' for which it returns Nothing are skipped. In this SQLite path
                                   ' each bridge goes to Ponti through ApriV5, and no walls or
                                   ' windows are read.
                                   Dim pon As ClsPonte = NuovoPonte(dr("cat").ToString(), 0)
                                   If pon IsNot Nothing Then
                                       pon.ApriV5(cnn, CInt(dr("ID")))
                                       Ponti.Add(pon)
                                   End If
                               End While
                               dr.Close()
                           End Sub).ConfigureAwait(False)
        Catch ex As Exception
            ' Any error in the reading block ends loading at that point and is shown to the user.
            MessageBox.Show($"Errore durante l'apertura: {ex.Message}", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnn.Close()
        End Try
        Return Me

    End Function

    ''' <summary>
    ''' Apre il progetto da un archivio Access
    ''' </summary>
    Public Overrides Async Function ApriAsync(cnn As OleDbConnection) As Task(Of ClsProg)

        ' Same flow as the SQLite overload, with Cassonetti split out and walls and windows read
        ' from their own tables.
        Await cnn.OpenAsync()
        Try
            Await Task.Run(Sub()
                               Anagr.Apri(cnn)
                               Dim cmd As New OleDbCommand("SELECT * FROM prog", cnn)
                               Dim dr As OleDbDataReader = cmd.ExecuteReader()
                               dr.Read()
                               Apri(dr)
                               dr.Close()
                               cmd.CommandText = "SELECT * FROM ponti ORDER BY ID"
                               dr = cmd.ExecuteReader()
                               While dr.Read()
                                   Dim pon As ClsPonte = NuovoPonte(dr("cat").ToString(), 0)
                                   If pon IsNot Nothing Then
                                       pon.Apri(cnn, CInt(dr("ID")))
                                       ' Rows of category "SB" go into Cassonetti instead of
                                       ' Ponti; that Add fires Cassonetti_CollectionChanged on
                                       ' this pool thread, which is why that handler reaches the
                                       ' tree only through SafeInvoke.
                                       If pon.Cat = "SB" Then
                                           Cassonetti.Add(CType(pon, ClsPonteSB))
                                       Else
                                           Ponti.Add(pon)
                                       End If
                                   End If
                               End While
                               dr.Close()
                               ' Failures while reading walls and windows are discarded here, so
                               ' the bridges and Cassonetti already loaded are kept and no message
                               ' is shown.
                               Try
                                   cmd.CommandText = "SELECT * FROM pareti ORDER BY ID"
                                   dr = cmd.ExecuteReader()
                                   While dr.Read()
                                       Dim par As New ClsPareteIris
                                       ' Each wall is loaded by its ID from "pareti" with its
                                       ' materials from "paretiMat"; ParProg.Add then runs the
                                       ' duplicate-name check.
                                       par.Apri(cnn, "pareti", "paretiMat", CInt(dr("ID")), 0, "")
                                       ParProg.Add(par)
                                   End While
                                   dr.Close()
                                   cmd.CommandText = "SELECT * FROM finestre ORDER BY ID"
                                   dr = cmd.ExecuteReader()
                                   While dr.Read()
                                       Dim fin As New ClsFinestraIris
                                       ' Each window is read straight from the current row of the
                                       ' finestre reader.
                                       fin.Apri(dr)
                                       FinProg.Add(fin)
                                   End While
                                   dr.Close()
                               Catch ex As Exception
                               End Try
                           End Sub).ConfigureAwait(False)
        Catch ex As Exception
            MessageBox.Show($"Errore durante l'apertura: {ex.Message}", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnn.Close()
        End Try
        Return Me

    End Function

    ''' <summary>
    ''' Salva il progetto in un archivio Access
    ''' </summary>
    Public Overrides Async Function SalvaAsync(cnn As OleDbConnection) As Task

        ' Opened synchronously; frm is the default FrmMainIris instance taken on the caller's
        ' thread, so the progress setup below expects to run on the UI thread.
        cnn.Open()
        Dim frm As FrmMainIris = FrmMainIris
        Try
            frm.prbCalc.Value = 0
            ' One progress step per bridge and per Cassonetti item. Example: 3 bridges and 2 items
            ' give a Maximum of 5.
            frm.prbCalc.Maximum = Ponti.Count + Cassonetti.Count
            frm.prbCalc.Visible = True
            ' Reports progress from the worker by marshalling to frm with Invoke, which blocks
            ' until the label and bar are updated.
            Dim avanzamento As Action(Of String, Integer) = Sub(stStep As String, progress As Integer)
                                                                frm.Invoke(Sub()
                                                                               frm.lblIDpon.Text = stStep
                                                                               frm.prbCalc.Value = progress
                                                                           End Sub)
                                                            End Sub
            Await Task.Run(Sub()
                               ' The transaction covers only the prog insert and is committed
                               ' before anything else is saved; later saves run on the connection
                               ' without it.
                               Dim trans As OleDbTransaction = cnn.BeginTransaction()
                               ' OleDb binds parameters by position, not by name, so the
                               ' AddWithValue calls must stay in the same order as the VALUES
                               ' list.
                               Dim cmd As New OleDbCommand("", cnn, trans) With {.CommandText = "INSERT INTO prog (descr, IDcom, alt, sigla, siglaRif, indNorma, indGG, tipoCondInt, indClass, Tint, PhiI, prodVap, ricAria, vol, nCost, ricAria0, ricAria1, Bcc, tipoProg, bDetr, destUso, annoLim) VALUES (@descr, @IDcom, @alt, @sigla, @siglaRif, @indNorma, @indGG, @tipoCondInt, @indClass, @Tint, @PhiI, @prodVap, @ricAria, @vol, @nCost, @ricAria0, @ricAria1, @Bcc, @tipoProg, @bDetr, @destUso, @annoLim)"}
                               With cmd.Parameters
                                   .AddWithValue("@descr", Descr)
                                   .AddWithValue("@IDcom", Clima.ID)
                                   .AddWithValue("@alt", Clima.Alt)
                                   .AddWithValue("@sigla", Clima.Sigla)
                                   .AddWithValue("@siglaRif", Clima.SiglaRif)
                                   .AddWithValue("@indNorma", Clima.IndNorma)
                                   .AddWithValue("@indGG", Clima.IndGG)
                                   .AddWithValue("@tipoCondInt", CondInt.TipoCalcSup)
                                   .AddWithValue("@indClass", CondInt.IndClass)
                                   .AddWithValue("@Tint", CondInt.Tint)
                                   .AddWithValue("@PhiI", CondInt.PhiI)
                                   .AddWithValue("@prodVap", CondInt.G)
                                   .AddWithValue("@ricAria", CondInt.RicAria)
                                   .AddWithValue("@vol", CondInt.Vol)
                                   .AddWithValue("@nCost", CondInt.Nconst)
                                   .AddWithValue("@ricAria0", CondInt.RicAria0)
                                   .AddWithValue("@ricAria1", CondInt.RicAria1)
                                   .AddWithValue("@Bcc", CondInt.Bcc)
                                   .AddWithValue("@tipoProg", TipoInterv)
                                   .AddWithValue("@bDetr", Bdetr)
                                   .AddWithValue("@destUso", DestUsoIsPriv)
                                   .AddWithValue("@annoLim", AnnoLim)
                               End With
                               cmd.ExecuteNonQuery()
                               trans.Commit()
                               If Clima.IndNorma < 0 Then
                                   Clima.SalvaUte(cnn)
                               End If
                               Anagr.Salva(cnn)
                               ' salva i ponti termici
                               For Each pon As ClsPonte In Ponti
                                   ' IDs are 1-based positions from IndexOf: bridges get 1 to N,
                                   ' and Cassonetti continue from N + 1, matching the Access load,
                                   ' which reads both from one ponti query in ID order.
                                   Dim i As Integer = Ponti.IndexOf(pon) + 1
                                   avanzamento($"Ponte {i} di {Ponti.Count}", i)
                                   pon.Salva(cnn, i)
                               Next
                               ' salva i cassonetti
                               For Each cas As ClsPonteSB In Cassonetti
                                   ' Example: with 3 bridges, the second Cassonetti item is
                                   ' reported as step 5 of 5 and saved with ID 5.
                                   Dim n As Integer = Cassonetti.IndexOf(cas) + 1
                                   avanzamento($"Cassonetto {n} di {Cassonetti.Count}", n + Ponti.Count)
                                   cas.Salva(cnn, Ponti.Count + n)
                               Next
                               ' Sets the bar to its maximum and clears the label before walls and
                               ' windows, which are saved without progress steps.
                               avanzamento("", Ponti.Count + Cassonetti.Count)
                               ' salva le pareti e le finestre
                               For Each par As ClsPareteIris In ParProg
                                   ' Walls are saved with 1-based IDs into "pareti" and
                                   ' "paretiMat", the same tables ApriAsync reads them from.
                                   par.Salva(cnn, "pareti", "paretiMat", ParProg.IndexOf(par) + 1, 0)
                               Next
                               For Each fin As ClsFinestraIris In FinProg
                                   ' Windows likewise get 1-based IDs from their position in
                                   ' FinProg.
                                   fin.Salva(cnn, FinProg.IndexOf(fin) + 1)
                               Next
                           End Sub).ConfigureAwait(False)
        Catch ex As Exception
            MessageBox.Show($"Errore durante il salvataggio: {ex.Message}", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed and the bar hidden whether or not saving failed; after
            ' ConfigureAwait(False) this can run on a pool thread, so the bar is hidden through
            ' Invoke.
            cnn.Close()
            frm.Invoke(Sub() frm.prbCalc.Visible = False)
        End Try

    End Function

End Class
