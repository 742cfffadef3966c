Imports System.ComponentModel

''' <summary>
''' Elemento dell'involucro (struttura, serramento, ponte termico): descrizione che notifica le
''' modifiche, copia, apertura e salvataggio negli archivi, importazione e relazione, che ogni tipo
''' di elemento ridefinisce per sé.
''' </summary>
Public Class ClsInvolucro
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Elemento con i dati di ombreggiamento per orientamento
    ''' </summary>
    Public Interface IOmbra
        Property Ombre As ClsOmbra()
    End Interface

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected mDescr As String = ""
    ''' <summary>
    ''' Descrizione dell'elemento; una modifica notifica "Descr"
    ''' </summary>
    Public Overridable Property Descr As String
        Get
            Return mDescr
        End Get
        Set(value As String)
            If mDescr <> value Then
                mDescr = value
                OnPropertyChanged("Descr")
            End If
        End Set
    End Property

    Protected Sub OnPropertyChanged(name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ''' <summary>
    ''' Copia dell'elemento, dello stesso tipo. La copia non porta con sé chi ascolta l'originale.
    ''' </summary>
    Protected Overridable Function CreaCopia() As ClsInvolucro
        Dim copia As ClsInvolucro = CType(MemberwiseClone(), ClsInvolucro)
        copia.PropertyChangedEvent = Nothing
        Return copia
    End Function

#Region "Importazione"
    ''' <summary>
    ''' Carica nella griglia gli elementi di un archivio da importare
    ''' </summary>
    Public Overridable Sub LoadDgv(cmd As IDbCommand, ByRef grdImp As DataGridView)
    End Sub
    ''' <summary>
    ''' Elementi spuntati nella griglia di importazione
    ''' </summary>
    Public Overridable Function Importa(ByRef grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Return New List(Of ClsInvolucro)
    End Function
#End Region

#Region "Apri - Salva"
    Public Overridable Sub Apri(cnn As OleDbConnection, ID As Integer)
    End Sub
    Public Overridable Sub Apri(cnn As SQLiteConnection, ID As Integer)
    End Sub
    Public Overridable Sub Apri(DR As IDataReader)
    End Sub
    Public Overridable Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, IDpon As Integer, IDprog As Integer)
    End Sub
    Public Overridable Sub Salva(cnn As OleDbConnection, ID As Integer)
    End Sub
    Public Overridable Sub Salva(cnn As SQLiteConnection, ID As Integer)
    End Sub
    ''' <summary>
    ''' Salvataggio nell'archivio utente
    ''' </summary>
    Public Overridable Sub Salva(cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
    End Sub
    Public Overridable Sub Elimina(cnn As SQLiteConnection, ID As Integer)
    End Sub
    Public Overridable Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
    End Sub

    ''' <summary>
    ''' Salva l'elemento nella tabella dell'archivio utente: con l'ID dell'elemento con la stessa
    ''' descrizione, eliminato dopo che la sovrascrittura è confermata, altrimenti con il successivo al
    ''' massimo presente. Senza conferma non salva nulla. Le tabelle mancanti sono create. Come per i
    ''' ponti, bSalva = nulla diventa forza dopo il primo salvataggio.
    ''' </summary>
    Protected Sub SalvaArchivio(cnn As SQLiteConnection, tabella As String, ByRef bSalva As ZenvozoIO.Salva)
        Dim cmd As New SQLiteCommand($"SELECT ID FROM {tabella} WHERE descr=@descr", cnn)
        cmd.Parameters.AddWithValue("@descr", Descr)
        Dim ID As Object
        Try
            ID = cmd.ExecuteScalar
        Catch ex As Exception When ex.Message Like "*no such table*"
            CreaTabella(cnn)
            ID = Nothing
        End Try
        If ID IsNot Nothing AndAlso Not IsDBNull(ID) Then
            If bSalva = ZenvozoIO.Salva.nulla Then
                If MessageBox.Show($"Elemento '{Descr}' già presente, sovrascrivere?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                bSalva = ZenvozoIO.Salva.forza
            Else
                Using frm As New FrmSalvaProgToArch
                    frm.lblSalva.Text = $"Elemento '{Descr}' già presente, sovrascrivere?"
                    frm.ShowDialog()
                    bSalva = frm.DR
                End Using
                If bSalva < 0 Then bSalva = ZenvozoIO.Salva.domanda : Exit Sub
            End If
            Elimina(cnn, CInt(ID))
            Salva(cnn, CInt(ID))
            Exit Sub
        End If
        If bSalva = ZenvozoIO.Salva.nulla Then bSalva = ZenvozoIO.Salva.forza
        cmd.Parameters.Clear()
        cmd.CommandText = $"SELECT MAX(ID) FROM {tabella}"
        ID = cmd.ExecuteScalar
        Salva(cnn, If(IsDBNull(ID), 1, CInt(ID) + 1))
    End Sub
#End Region

    ''' <summary>
    ''' Documento della relazione dell'elemento; Nothing se l'elemento non ne ha una
    ''' </summary>
    Public Overridable Function CreaDoc() As MigraDocCore.DocumentObjectModel.Document
        Return Nothing
    End Function
End Class
