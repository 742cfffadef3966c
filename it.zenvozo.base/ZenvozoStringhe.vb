''' <summary>
''' Testi e nomi comuni
''' </summary>
Public Module ZenvozoStringhe

    ''' <summary>
    ''' Classi di concentrazione del vapore interno della UNI EN ISO 13788 (appendice A), per
    ''' numero di classe da 1 a 5
    ''' </summary>
    Public SclassiVap As String() = {"",
        "Magazzini per stoccaggio di materiale secco, edifici non occupati",
        "Uffici, negozi, alloggi con ventilazione meccanica controllata",
        "Alloggi senza ventilazione meccanica controllata, edifici con indice di affollamento non noto",
        "Palestre, cucine, mense",
        "Edifici particolari, per esempio lavanderie, distillerie, piscine"}

    ''' <summary>
    ''' Categorie dei ponti termici: codice, descrizione e tipo. Il tipo n > 0 sarebbe la riga n - 1
    ''' delle tabelle dei valori limite di Psi (ClsProg.PsiLim) e -n un codice che vale come la
    ''' categoria di tipo n (ClsGiunto.Tipo); nessuna norma pubblicata dà valori limite di Psi per
    ''' tipo di ponte e zona climatica, quindi ogni categoria ha tipo 0: nessun valore limite.
    ''' </summary>
    Public categoriePonti As New Dictionary(Of String, Tuple(Of String, Integer)) From {
        {"A", Tuple.Create("Nodi a croce", 0)},
        {"Aa", Tuple.Create("Nodi a croce (sez. vert.)", 0)},
        {"Ab", Tuple.Create("Nodi a croce (sez. orizz.)", 0)},
        {"B", Tuple.Create("Balconi", 0)},
        {"Bw", Tuple.Create("Balconi con serramento", 0)},
        {"BW", Tuple.Create("Balconi con serramento", 0)},
        {"BW1", Tuple.Create("Balconi con serramento", 0)},
        {"BW2", Tuple.Create("Balconi con serramento", 0)},
        {"Ca", Tuple.Create("Angoli convessi", 0)},
        {"Cb", Tuple.Create("Angoli concavi", 0)},
        {"C", Tuple.Create("Angoli", 0)},
        {"GF", Tuple.Create("Pavimenti controterra", 0)},
        {"GWa", Tuple.Create("Pareti controterra (sez. vert.)", 0)},
        {"GWb", Tuple.Create("Pareti controterra (sez. orizz.)", 0)},
        {"IF", Tuple.Create("Solai interpiano", 0)},
        {"NF", Tuple.Create("Solai verso ambienti non riscaldati", 0)},
        {"SF", Tuple.Create("Solai verso ambienti non riscaldati", 0)},
        {"IWa", Tuple.Create("Nodi parete interna/solaio", 0)},
        {"IWb", Tuple.Create("Nodi parete interna/parete esterna", 0)},
        {"P", Tuple.Create("Pilastri", 0)},
        {"PP", Tuple.Create("Piani pilotis", 0)},
        {"R", Tuple.Create("Coperture", 0)},
        {"S", Tuple.Create("Cambiamenti di spessore o materiale", 0)},
        {"T", Tuple.Create("Terrazze", 0)},
        {"Wa", Tuple.Create("Serramenti: davanzali", 0)},
        {"W", Tuple.Create("Serramenti", 0)},
        {"Wb", Tuple.Create("Serramenti: spalle", 0)},
        {"Wc", Tuple.Create("Serramenti: architravi", 0)},
        {"Wd", Tuple.Create("Serramenti: architravi con cassonetto", 0)},
        {"SN", Tuple.Create("Strutture non omogenee", 0)},
        {"SNr", Tuple.Create("Strutture non omogenee orizzontali", 0)},
        {"SNw", Tuple.Create("Strutture non omogenee verticali", 0)},
        {"RD", Tuple.Create("Strutture non omogenee con cavità chiuse", 0)},
        {"SB", Tuple.Create("Cassonetti", 0)}}

    ''' <summary>
    ''' Nome che nessun elemento della lista ha: nome stesso se è libero, altrimenti il primo
    ''' libero tra "nome (1)", "nome (2)", ...
    ''' </summary>
    Public Function GetUniqueName(Of T As ClsInvolucro)(lista As IEnumerable(Of T), nome As String) As String
        Dim nomi As New HashSet(Of String)(lista.Select(Function(el) el.Descr))
        If Not nomi.Contains(nome) Then Return nome
        Dim i As Integer = 1
        Do While nomi.Contains($"{nome} ({i})")
            i += 1
        Loop
        Return $"{nome} ({i})"
    End Function
End Module
