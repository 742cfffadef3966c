' Rebuilds the form's data-source options and material list when the material category changes.
' The first three characters of the chosen item become the category code; INA and SER show their
' own groups and fill mtrl, and any other code shows the grid. Norma values from the OleDb
' database and companies from the SQLite user database decide which GrpDati options become
' enabled, and provDato then picks between showing the company combo and loading materials at
' once.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports it.zenvozo.base.ZenvozoIO
Imports it.zenvozo.base.ZenvozoGraf
Imports it.zenvozo.base.ZenvozoForm
Partial Public Class FrmDefPonte
    Inherits System.Windows.Forms.Form

    Private Sub CboCat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCat.SelectedIndexChanged
        If CboCat.SelectedIndex < 0 Then Return
        IDmat = 0
        ' Everything in GrpDati starts disabled, so later steps re-enable only the options the
        ' selected category actually has.
        For Each c As Control In GrpDati.Controls : c.Enabled = False : Next
        CboAziende.Enabled = True
        catMat = CboCat.SelectedItem.ToString.Substring(0, 3)
        GrpINA.Visible = False
        GrpSerr.Visible = False
        GrdMat.Visible = False
        If catMat = "INA" Then
            GrpINA.Visible = True
            mtrl.cat = catMat
            mtrl.Colore = Colore(catMat)
            mtrl.Mu = 1
            RbtDato6946.Checked = True
            GrdMat.Visible = False
        ElseIf catMat = "SER" Then
            GrpSerr.Visible = True
            mtrl.cat = catMat
            mtrl.Colore = Colore(catMat)
        Else
            GrdMat.Visible = True
            Dim cMat As New OleDbCommand("SELECT DISTINCT norma FROM materiali WHERE cat=?", conn)
            cMat.Parameters.AddWithValue("@cat", catMat)
            Dim rMat As OleDbDataReader = cMat.ExecuteReader
            Do While rMat.Read
                For Each c As Control In GrpDati.Controls
                    ' A control is matched to a norma through its Tag text, and the inner search
                    ' stops at the first match.
                    If c.Tag.ToString = rMat("norma").ToString Then
                        c.Enabled = True : Exit For
                    End If
                Next
            Loop
            rMat.Close()
            ' CONTROLLARE SE CI SONO ALTRI MATERIALI CON LA STESSA CATEGORIA DIVERSI DALLA GLOBLE
            CboAziende.Visible = False
            CboAziende.Items.Clear()
            Dim CmdDato As New SQLiteCommand("", connUte)
            Try
                CmdDato.CommandText = "SELECT DISTINCT azienda FROM materiali WHERE cat=@cat ORDER BY azienda"
                CmdDato.Parameters.AddWithValue("@cat", catMat)
                Dim RdrDato As SQLiteDataReader = CmdDato.ExecuteReader
                Do While RdrDato.Read
                    Dim az = RdrDato("azienda").ToString
                    ' An empty or UTE company marks user-defined entries and enables RbtDatoUte,
                    ' while any other name becomes a choice in the combo.
                    If RdrDato("azienda").ToString = "" Or RdrDato("azienda").ToString = "UTE" Then
                        RbtDatoUte.Enabled = True
                    Else
                        RbtDatoAziende.Enabled = True
                        CboAziende.Items.Add(RdrDato("azienda"))
                    End If
                Loop
                RdrDato.Close()
            Catch ex As Exception
                ' If the user database query fails, the user option is still offered.
                RbtDatoUte.Enabled = True
            End Try
            ' A checked option that ended up disabled is unchecked and provDato cleared, so the
            ' step below never uses a source this category lacks.
            For Each r As RadioButton In GrpDati.Controls.OfType(Of RadioButton).Where(Function(x) x.Enabled = False And x.Checked = True)
                r.Checked = False
                provDato = ""
            Next
            If provDato = "azienda" Then
                ' When only one company exists it is selected automatically.
                CboAziende.Visible = True : If CboAziende.Items.Count = 1 Then CboAziende.SelectedIndex = 0
            Else
                CaricaMateriali(GrdMat, catMat, azienda, provDato, txtFiltro.Text, 0)
            End If
        End If
    End Sub

End Class
