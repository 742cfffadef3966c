' Models a window, French window or opaque closure. It keeps nine ClsOmbraOra entries in step with
' the Lw and Hw dimensions and derives glazing, panel and frame areas and the glazing seal length
' from Tipo, BOpa and NrAnte. It can also clone itself, fill one grid row, and load its fields
' from a data reader.
Imports System.Data.SQLite
Public Class ClsFinestraOra
    Inherits ClsFinestra
    ''' <summary>
    ''' The cast relies on the base array having been created as ClsOmbraOra(), which the
    ''' constructor does.
    ''' </summary>
    Public Shadows Property Ombre As ClsOmbraOra()
        Get
            Return DirectCast(MyBase.Ombre, ClsOmbraOra())
        End Get
        Set(value As ClsOmbraOra())
            MyBase.Ombre = value
        End Set
    End Property
    Public Sub New()
        MyBase.New
        ' This creates nine entries, indexed 0 to 8, each built with (j, 1). Clone and the Lw and
        ' Hw setters loop 0 To 8, so they depend on this count.
        MyBase.Ombre = (From j In Enumerable.Range(0, 9) Select New ClsOmbraOra(j, 1)).ToArray
    End Sub
    Public Shadows Function Clone() As ClsFinestraOra
        Dim obj As New ClsFinestraOra() : With obj
            .Descr = Me.Descr
            .Tipo = Me.Tipo
            .BOpa = Me.BOpa
            .Lw = Me.Lw
            .Hw = Me.Hw
            .Lg = Me.Lg
            .Hg = Me.Hg
            .Hg2 = Me.Hg2
            .Area = Me.Area
            .TipoDato = Me.TipoDato
            .U = Me.U
            .Eps = Me.Eps

            .Telaio = Me.Telaio.Clone
            ' BOpa below 2 means a transparent part exists and BOpa above 0 means a panel exists,
            ' so BOpa 1 copies both. Parts that are skipped keep what the new instance's
            ' constructor made.
            If Me.BOpa < 2 Then
                .Trasp = Me.Trasp.Clone
                .GiuntoTrasp = Me.GiuntoTrasp.Clone
            End If
            If Me.BOpa > 0 Then
                .Pann = Me.Pann.Clone
                .GiuntoPann = Me.GiuntoPann.Clone
            End If
            .Oscur = Me.Oscur.Clone
            If Me.Scherm.TipoCalc > 0 Then
                .Scherm = Me.Scherm.Clone
            End If
        End With
        ' Only Qta is copied here, because the Lw and Hw assignments above have already pushed the
        ' dimensions into the new entries.
        For j As Int32 = 0 To 8
            obj.Ombre(j).Qta = Me.Ombre(j).Qta
        Next
        Return obj
    End Function
    Public ReadOnly Property TipoDescr As String
        Get
            If Me.BOpa = 2 Then
                Return "Chiusura opaca"
            Else
                Select Case Me.Tipo
                    Case 1 To 4
                        Return "Finestra"
                    Case 5 To 8
                        Return "Porta-finestra"
                    Case Else
                        Return "Serramento"
                End Select
            End If
        End Get
    End Property

    Public Overrides Property Lw As Double
        Get
            Return mLw
        End Get
        Set(value As Double)
            ' This runs only on a real change. It pushes the width into every shading entry and
            ' zeroes Area.
            If mLw <> value Then
                mLw = value
                For j As Int32 = 0 To 8
                    Me.Ombre(j).Lw = Me.Lw
                Next
                Me.Area = 0
            End If
        End Set
    End Property
    Public Overrides Property Hw As Double
        Get
            Return mHw
        End Get
        Set(value As Double)
            If mHw <> value Then
                mHw = value
                For j As Int32 = 0 To 8
                    Me.Ombre(j).Hw = Me.Hw
                Next
                Me.Area = 0
            End If
        End Set
    End Property
    Public Overrides Sub TelaioArea()
        ' The frame gets whatever the other parts leave. For example, Area 2.0 with BOpa 0 and
        ' Trasp.Area 1.4 gives 0.6.
        Me.Telaio.Area = Me.Area - If(Me.BOpa < 2, Me.Trasp.Area, 0.0) - If(Me.BOpa > 0, Me.Pann.Area, 0.0)
    End Sub
    Public Overrides Sub TraspArea()
        If Me.Tipo < 9 Then
            ' Hg2 counts only when BOpa is 0 and Tipo is 5 to 8. For example, Lg 0.8, Hg 1.2, Hg2
            ' 0.5 and NrAnte 2 give 0.8*1.7*2 = 2.72.
            Me.Trasp.Area = Me.Lg * (Me.Hg + If(Me.BOpa = 0 AndAlso 5 <= Me.Tipo, Me.Hg2, 0.0)) * Me.NrAnte
        End If
    End Sub
    Public Overrides Sub PannArea()
        If Me.Tipo < 9 Then
            Me.Pann.Area = Me.Lg * (Me.Hg + If(Me.BOpa = 2 AndAlso 5 <= Me.Tipo, Me.Hg2, 0.0)) * Me.NrAnte
        End If
    End Sub
    Public Overrides Sub GiuntoTraspLunghTot()
        If Me.Tipo >= 9 Then Exit Sub
        ' When Tipo is below 5 and BOpa is nonzero, LunghTot is left unchanged.
        If Me.Tipo < 5 AndAlso Me.BOpa = 0 Then
            Me.GiuntoTrasp.LunghTot = 2.0 * (Me.Lg + Me.Hg) * Me.NrAnte
        ElseIf Me.Tipo >= 5 Then
            If Me.BOpa = 0 Then
                Me.GiuntoTrasp.LunghTot = 2.0 * (2.0 * Me.Lg + Me.Hg + Me.Hg2) * Me.NrAnte
            Else
                Me.GiuntoTrasp.LunghTot = 2.0 * (Me.Lg + Me.Hg) * Me.NrAnte
            End If
        End If
    End Sub
    Public Overrides Sub ScriviRiga(ByRef grd As DataGridView, index As Integer)
        With grd.Rows(index)
            .HeaderCell.Value = (index + 1).ToString
            .Cells(0).Value = Me.TipoDescr
            .Cells(1).Value = Me.Descr
            .Cells(2).Value = Me.U
            .Cells(3).Value = Me.Area
            .Cells(4).Value = Me.Ggln
            .Cells(5).Value = Me.GglSh
            grd.CurrentCell = .Cells(0)
        End With
    End Sub
    Public Overrides Sub Apri(DR As IDataReader)
        MyBase.Descr = DR.Item("descr").ToString
        ' The Try covers only the dimension fields, so one failed conversion silently skips the
        ' rest of them. Area is read after the Lw and Hw setters, which zero it, so the stored
        ' value wins.
        Try
            Me.Tipo = CType(DR.Item("tipo"), Byte)
            Me.Lw = CType(DR.Item("Lw"), Double)
            Me.Hw = CType(DR.Item("Hw"), Double)
            Me.Lg = CType(DR.Item("Lg"), Double)
            Me.Hg = CType(DR.Item("Hg"), Double)
            Me.Hg2 = CType(DR.Item("Hg2"), Double)
            Me.BOpa = CType(DR.Item("opa"), Byte)
        Catch
        End Try
        Me.Area = CType(DR.Item("area"), Double)
        Me.U = CType(DR.Item("U"), Double)
    End Sub
End Class
