' Reads line-oriented XML exports of layered walls, either into the project wall list or into a
' new thermal bridge, and exports a bridge's results as a small XML summary zipped together with
' two rendered images. All parsing runs forward on one StreamReader: EstraiDato skips lines until
' it finds the requested tag, so callers must ask for tags in the order they appear in the file.
' After each structure or layer, the readers skip to its closing tag, then read one more line to
' see whether the list has ended. Imported walls go into the shared Prog.ParProg list, and a
' location or altitude mismatch can be written into Prog.Clima.
Imports it.zenvozo.base

Module ModXml

#Region "Importazione XML Paretipvardefault"
    ''' <summary>
    ''' Reads structures until the line after a struttura closing tag contains the strutture closing
    ''' tag. With tipoImp 2, orientation comes from the first letter of the description. On a failed
    ''' structure it closes the reader and returns False, but walls added before that stay in the
    ''' project.
    ''' </summary>
    Public Function ImportaXMLpareti(XmlFile As String) As Boolean
        Dim strutt As ClsPareteIris
        Dim f = My.Computer.FileSystem.OpenTextFileReader(XmlFile)
        Dim s As String
        Dim fn As Boolean = True

        Do While fn = True
            strutt = ImportaStruttura(f, 2)
            If strutt Is Nothing Then f.Close() : Return False
            ' Orient is 0 only for descriptions starting with "S", so those keep file order while
            ' "P" walls (-1) and all others (1) get their layers reversed.
            If strutt.Orient <> 0 Then strutt.materiali.Reverse()
            strutt.CalcTot()
            Prog.ParProg.Add(strutt)
            ' ImportaStruttura stops right after the strati closing line, so the rest of the
            ' structure is skipped up to its closing tag before the end test.
            s = f.ReadLine()
            Do While Not s.Contains("</struttura>")
                s = f.ReadLine()
            Loop
            s = f.ReadLine()
            If s.Contains("</strutture>") Then fn = False
        Loop
        f.Close()
        f.Dispose()

        Return True
    End Function
#End Region

#Region "Importazione XML Ponte"
    ''' <summary>
    ''' Builds a ClsPonte whose description is the file name and whose external temperature comes
    ''' from the file. A type code selects the bridge, and each usable structure is assigned through
    ''' SelStrutt by its position. Returns Nothing when the type tag is empty or a structure cannot
    ''' be read.
    ''' </summary>
    Public Function ImportaXML(XmlFile As String) As ClsPonte
        Dim f = My.Computer.FileSystem.OpenTextFileReader(XmlFile)
        Dim Descr As String
        Dim qi As Integer

        Descr = IO.Path.GetFileNameWithoutExtension(XmlFile)

        Dim Istat = EstraiDato(f, "localita")

        ' The project code only has to end with the imported one, e.g. a project value "X58091"
        ' matches an imported "58091".
        If Not Prog.Clima.Istat Like "*" & Istat Then
            Dim r = MessageBox.Show("Località non coincidente. Modificare la località di progetto?", "Località", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r = DialogResult.Yes Then Prog.Clima.Istat = Istat
        End If

        Dim Alt As Double
        Alt = ZenvozoUtil.Val(EstraiDato(f, "altitudine"))
        If Prog.Clima.Alt <> Alt Then
            Dim r = MessageBox.Show("Altitudine non coincidente. Modificare l'altitudine di progetto?", "Altitudine", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r = DialogResult.Yes Then Prog.Clima.Alt = Alt
        End If

        Dim Test As Double
        Test = ZenvozoUtil.Val(EstraiDato(f, "tempEst"))

        Dim cod = EstraiDato(f, "tipo")
        If cod = "" Then f.Close() : Return Nothing

        qi = 0
        ' A trailing digit is the variant: "IF3" gives qi 3 and cod "IF", and the Select below
        ' raises qi to 5. If the last character is not a digit, CInt throws, qi becomes 1 and cod
        ' is left whole.
        If cod = "SN" Or cod = "RD" Then
            qi = 1
        Else
            Try
                qi = CInt(cod.Substring(cod.Length - 1))
                cod = cod.Substring(0, cod.Length - 1)
            Catch ex As Exception
                qi = 1
            End Try
        End If
        Dim Ind As Byte
        Ind = 0
        ' Only type "C" has a posizione tag. It is read here, before any structure, because
        ' EstraiDato can only move forward.
        If cod = "C" Then Ind = CByte(EstraiDato(f, "posizione"))
        If cod = "UF" Then cod = "SF"
        If cod = "UC" Then cod = "NF"
        ' A code such as "Bw" fails the digit parse above, keeps qi 1 and becomes "BW1", which the
        ' Select then raises to qi 9.
        If cod = "Bw" Then cod = "BW" & qi
        Select Case cod
            Case "IF"
                qi += 2

            Case "SF", "UF"
                qi += 4

            Case "NF", "UC"
                qi += 6

            Case "Ca"
                qi += 6

            Case "Cb"
                qi += 9

            Case "C"
                qi = If(Ind = 2, 12, 9)

            Case "S"
                qi += 2

            Case "IWb"
                qi += 2

            Case "GF"
                qi += 2

            Case "BW1", "BW2"
                qi += 8

        End Select
        Dim po As ClsPonte
        po = NuovoPonte(cod, 0)
        po.Descr = Descr
        po.cli.Test = Test


        Dim ns As New ClsPareteIris
        Dim s As String
        Dim fn As Boolean = True
        Dim ii As Integer = 0

        Do While fn = True

            ' With tipoImp 1, orientation comes from the numeric tipo tag. Structures of tipo 8 or
            ' 9 come back with Orient 10 and no layers, and they are skipped without advancing ii.
            Dim stru = ImportaStruttura(f, 1)
            If stru Is Nothing Then f.Close() : Return Nothing

            If stru.Orient <> 10 Then
                ii += 1
                stru.materiali.Reverse()

                ' A structure is added to the project only when no wall with the same description
                ' exists, as a copy, so the border layers added below stay out of the project wall.
                If Not Prog.ParProg.Any(Function(x) x.Descr = stru.Descr) Then stru.CalcTot() : Prog.ParProg.Add(stru.Clone)

                ' ii is the position among accepted structures. Together with cod it picks the
                ' SelStrutt arguments, e.g. for "B" the first gets (0,1,0), the second (1,2,0) and
                ' the third (0,2,0). Codes not listed under a position, and any fifth or later
                ' structure, are not assigned.
                Select Case ii
                    Case 1
                        ' Border layers are added to the first two structures only, except the
                        ' first of "Wb" and the second of "P" or "S".
                        If cod <> "Wb" Then AggBordo(stru)

                        Select Case cod
                            Case "B", "IF", "NF", "SF", "Ca", "Cb", "W", "R", "C", "Wa"
                                po.SelStrutt(stru, 0, 1, 0)
                            Case "GF", "PP", "Wc"
                                po.SelStrutt(stru, 0, 2, 0)
                            Case "A", "IWa", "IWb", "T", "P", "S"
                                po.SelStrutt(stru, 1, 1, 0)
                            Case "Aa", "Ab", "GWa", "GWb", "Wb"
                                po.SelStrutt(stru, 1, 1, 0)
                            Case "BW1", "BW2"
                                po.SelStrutt(stru, 1, 2, 0)

                        End Select

                    Case 2
                        If cod <> "P" AndAlso cod <> "S" Then AggBordo(stru)

                        Select Case cod
                            Case "A", "IWa", "IWb", "Bw", "Aa", "Ab", "BW1", "GWa", "GWb"
                                po.SelStrutt(stru, 0, 1, 0)
                            Case "B", "IF", "NF", "PP", "R", "SF", "Ca", "Cb", "C", "GF", "P", "S"
                                po.SelStrutt(stru, 1, 2, 0)
                            Case "T", "Wa", "Wc"
                                po.SelStrutt(stru, 0, 2, 0)
                        End Select
                    Case 3
                        Select Case cod
                            Case "B", "IF", "NF", "SF"
                                po.SelStrutt(stru, 0, 2, 0)
                            Case "A", "IWa", "IWb", "T"
                                po.SelStrutt(stru, 1, 2, 0)
                            Case "Aa", "Ab", "GWa", "GWb"
                                po.SelStrutt(stru, 1, 2, 0)
                        End Select
                    Case 4
                        po.SelStrutt(stru, 0, 2, 0)
                End Select
                ' Totals are recomputed so they include any border layers added above.
                stru.CalcTot()
            End If


            s = f.ReadLine()
            Do While Not s.Contains("</struttura>")
                s = f.ReadLine()
            Loop
            s = f.ReadLine()
            If s.Contains("</strutture>") Then fn = False
        Loop

        f.Close()
        f.Dispose()

        Return po
    End Function

    ''' <summary>
    ''' Sets Orient and Descr, then reads every layer between the strati tags. For tipoImp 1 the
    ''' tipo number maps 1→1, 4→4, 2 or 3→-2, 5→-1, 6 or 7→0, and 8 or 9→10 with an early return.
    ''' Other numbers leave Orient unchanged. A missing tipo, or tipoImp 2, falls back to the
    ''' description's first letter.
    ''' </summary>
    Private Function ImportaStruttura(ByRef f As IO.StreamReader, tipoImp As Byte) As ClsPareteIris
        Dim s As New ClsPareteIris
        Dim ii As Integer = 0
        If tipoImp = 1 Then
            Dim r = EstraiDato(f, "tipo")
            If r = "" Then
                ii = 0
            Else
                ii = CInt(r)
            End If
            Select Case ii
                Case 1
                    s.Orient = 1
                Case 4
                    s.Orient = 4
                Case 2, 3
                    s.Orient = -2
                Case 8, 9
                    s.Orient = 10
                    Return s
                Case 5
                    s.Orient = -1
                Case 6, 7
                    s.Orient = 0
            End Select
        End If

        s.Descr = EstraiDato(f, "descrizione")

        If ii = 0 Then
            Select Case s.Descr.Substring(0, 1)
                Case "P"
                    s.Orient = -1
                Case "S"
                    s.Orient = 0
                Case Else
                    s.Orient = 1
            End Select
        End If

        Dim conc As Boolean = False
        Dim r1 As String

        Try
            ' At end of stream ReadLine gives Nothing, and Contains throws. The Catch turns that
            ' into a Nothing result, which both callers treat as failure.
            Do While Not f.ReadLine().Contains("<strati>")
            Loop
        Catch ex As Exception
            Return Nothing
        End Try

        Do While conc = False

            ' ImportaStrato consumes the layer's tags. The rest of the strato block is then
            ' skipped, and the following line is checked for the end of the list.
            Dim strato = ImportaStrato(f)
            s.materiali.Add(strato)
            r1 = f.ReadLine()
            Do While Not r1.Contains("</strato>")
                r1 = f.ReadLine()
            Loop
            r1 = f.ReadLine()
            If r1.Contains("</strati>") Then conc = True
        Loop
        Return s
    End Function

    ''' <summary>
    ''' Adds a default material of thickness 0.1 at both ends of the layer list, using a separate
    ''' Clone for each side. Imported thicknesses are spessore divided by 1000, so this equals a
    ''' file value of 100.
    ''' </summary>
    Public Sub AggBordo(ByRef pa As ClsPareteIris)
        Dim ma As New ClsMateriale
        ma.Spess = 0.1
        pa.materiali.Add(ma.Clone)
        pa.materiali.Insert(0, ma.Clone)
    End Sub

    ''' <summary>
    ''' Maps famiglia numbers 1–6 and 9 to category codes, with any other number giving "VAR". The
    ''' colour comes from the category.
    ''' </summary>
    Private Function ImportaStrato(f As IO.StreamReader) As ClsMateriale
        Dim Ma As New ClsMateriale
        Ma.Descr = EstraiDato(f, "descrizione")
        Dim t1 = EstraiDato(f, "famiglia")
        Select Case CInt(t1)
            Case 1
                Ma.cat = "ISO"
            Case 2
                Ma.cat = "CLS"
            Case 3
                Ma.cat = "MUR"
            Case 4
                Ma.cat = "SOL"
            Case 5
                Ma.cat = "INT"
            Case 6
                Ma.cat = "IMP"
            Case 9
                Ma.cat = "INA"
            Case Else
                Ma.cat = "VAR"
        End Select
        Ma.Colore = ZenvozoGraf.Colore(Ma.cat)
        ' spessore is divided by 1000, e.g. 250 becomes 0.25.
        Ma.Spess = ZenvozoUtil.Val(EstraiDato(f, "spessore")) / 1000
        Ma.Lambda = ZenvozoUtil.Val(EstraiDato(f, "conduttivita"))
        ' resTermica is read only when conduttivita is zero. Lambda is then derived as thickness
        ' over resistance, e.g. 0.25 / 0.5 gives 0.5. A resistance of zero or less leaves Lambda
        ' at 0.
        If Ma.Lambda = 0 Then
            Dim R = ZenvozoUtil.Val(EstraiDato(f, "resTermica"))
            If R > 0 Then Ma.Lambda = Ma.Spess / R
        End If

        Ma.Rho = Math.Abs(ZenvozoUtil.Val(EstraiDato(f, "massaVol")))
        ' capTerm is multiplied by 1000, e.g. 0.84 becomes 840. This value and the other two are
        ' stored as absolute values.
        Ma.C = Math.Abs(ZenvozoUtil.Val(EstraiDato(f, "capTerm")) * 1000)
        Ma.Mu = Math.Abs(ZenvozoUtil.Val(EstraiDato(f, "resVapore")))

        Return Ma
    End Function

    ''' <summary>
    ''' Reads lines until one whose text from its first "&lt;" begins with "&lt;tag&gt;". It then
    ''' returns the text between that tag and the first "&lt;/" on the same line, e.g. "
    ''' &lt;spessore&gt;250&lt;/spessore&gt;" gives "250". Lines too short for the Substring are
    ''' caught and skipped. If the tag is never found, the rest of the stream is consumed and "" is
    ''' returned.
    ''' </summary>
    Private Function EstraiDato(ByRef f As IO.StreamReader, tag As String) As String
        Dim s As String = ""
        Dim riga As String = ""
        Do While riga <> "<" & tag & ">"
            s = f.ReadLine
            If s Is Nothing Then Return ""
            Try
                riga = s.Substring(s.IndexOf("<"), tag.Length + 2)
            Catch ex As Exception
                riga = ""
            End Try

        Loop

        Return s.Substring(s.IndexOf("<" & tag & ">") + tag.Length + 2, s.IndexOf("</") - s.IndexOf("<" & tag & ">") - tag.Length - 2)
    End Function

#End Region

#Region "Esportazione dei dati"

    ''' <summary>
    ''' Asks for a target zip path. It then writes Iris.xml and two 600×600 images into the IrisEC
    ''' temp folder and zips that whole folder, so any other file left there is included too. An
    ''' existing target is deleted first, and zip errors are shown as a message.
    ''' </summary>
    Public Sub CreaZip(po As ClsPonte, ByRef gra As ClsGraf)
        Dim sfd As New SaveFileDialog With {.Filter = "File compresso (*.zip)|*.zip",
                                            .FileName = po.Descr
                                            }
        Dim r = sfd.ShowDialog(FrmMainIris)
        If r = DialogResult.Cancel Then Exit Sub
        Dim fileN = sfd.FileName
        If fileN = "" Then Exit Sub


        Dim di As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "IrisEC")

        If Not My.Computer.FileSystem.DirectoryExists(di) Then My.Computer.FileSystem.CreateDirectory(di)

        Dim Fx = IO.Path.Combine(di, "Iris.xml")

        ScriviXmlOut(po, Fx)

        ' gra.img holds only the latest drawing, so each Save must follow its own DisegnaRis call.
        ' The third argument 0 or 2 selects the plot, and the two limits come from the bridge's
        ' scale values.
        gra.DisegnaRis(600, 600, 0, po.TMaxScala, po.TMinScala)
        gra.img.Save(IO.Path.Combine(di, "Iris_0.png"))
        gra.DisegnaRis(600, 600, 2, po.FMax, po.FMin)
        gra.img.Save(IO.Path.Combine(di, "Iris_1.png"))

        Try
            If My.Computer.FileSystem.FileExists(fileN) Then My.Computer.FileSystem.DeleteFile(fileN)
            IO.Compression.ZipFile.CreateFromDirectory(di, fileN)
            MessageBox.Show("Esportazione completata")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

#Region "Creazione file XML"

    ''' <summary>
    ''' Overwrites the file with one root element holding the results. Each number is formatted with
    ''' six decimals and passed through VirgPunto.
    ''' </summary>
    Private Sub ScriviXmlOut(ByRef po As ClsPonte, xmlFile As String)


        Dim f = My.Computer.FileSystem.OpenTextFileWriter(xmlFile, False)

        f.WriteLine("<?xml version='1.0' encoding='UTF-8'?>")
        f.WriteLine("<Iris>")
        f.WriteLine("" & vbTab & "<tipo>" & po.Cat & "</tipo>")
        f.WriteLine("" & vbTab & "<psi>" & ZenvozoUtil.VirgPunto(po.PsiEst.ToString("0.000000")) & "</psi>")
        f.WriteLine("" & vbTab & "<frsi_min>" & ZenvozoUtil.VirgPunto(Prog.CondInt.FrsiMax80.ToString("0.000000")) & "</frsi_min>")
        ' The reference values 20 and 0.65 stay in use unless IndMese is a month from 1 to 12, in
        ' which case they are replaced by that month's internal conditions.
        Dim trif As Double = 20
        If (po.cli.IndMese > 0) And (po.cli.IndMese < 13) Then trif = Prog.CondInt.Ti(po.cli.IndMese)
        Dim URif As Double = 0.65
        If (po.cli.IndMese > 0) And (po.cli.IndMese < 13) Then URif = Prog.CondInt.URi(po.cli.IndMese)

        ' Worked example: a minimum surface temperature of 15, external -5 and reference 20 give
        ' 20 / 25 = 0.8. If the reference equals the external temperature, the Double division
        ' gives infinity or NaN rather than an error.
        Dim frsi As Double = (po.TempSupIntMin - po.cli.Test) / (trif - po.cli.Test)
        f.WriteLine("" & vbTab & "<frsi>" & ZenvozoUtil.VirgPunto(frsi.ToString("0.000000")) & "</frsi>")
        f.WriteLine("" & vbTab & "<temp>" & ZenvozoUtil.VirgPunto(po.TempSupIntMin.ToString("0.000000")) & "</temp>")
        f.WriteLine("" & vbTab & "<temp_min>" & ZenvozoUtil.VirgPunto(po.cli.TemperSupMin80.ToString("0.000000")) & "</temp_min>")
        Dim st1 As String = ""
        ' Any TipoCalcSup other than 0, 1 or 2 leaves hum_type empty.
        Select Case Prog.CondInt.TipoCalcSup
            Case 0
                st1 = "Classe di concentrazione di vapore " & Prog.CondInt.IndClass & " - " & SclassiVap(Prog.CondInt.IndClass)
            Case 1
                st1 = "Temperatura interna e umidità interna relativa costanti (" & Prog.CondInt.Tint & " °C – " & Prog.CondInt.PhiI & " %)"
            Case 2
                st1 = "Ricambio d'aria: " & ZenvozoUtil.VirgPunto(Prog.CondInt.RicAria.ToString) & " vol/h e produzione di vapore: " & ZenvozoUtil.VirgPunto(Prog.CondInt.G.ToString) & " kg/h"
        End Select
        f.WriteLine("" & vbTab & "<hum_type>" & st1 & "</hum_type>")
        Dim st As String = ""
        ' Month 0 writes "-" and 13 writes the design-temperature text. Months 1–12 write the
        ' month name, marked "(peggiore)" when they match IndMese80.
        Select Case po.cli.IndMese
            Case 0
                st = "-"
            Case 13
                st = "Temperatura di progetto"
            Case Else
                st = ZenvozoUtil.Mese(po.cli.IndMese)
                If po.cli.IndMese = Prog.CondInt.IndMese80 Then
                    st &= " (peggiore)"
                End If
        End Select

        f.WriteLine("" & vbTab & "<worst_month>" & st & "</worst_month>")

        f.WriteLine("</Iris>")

        f.Flush()
        f.Close()
        f.Dispose()
        f = Nothing
    End Sub

#End Region

#End Region

End Module
