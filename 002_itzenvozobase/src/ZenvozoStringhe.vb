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
    ''' Categorie dei ponti termici: codice, descrizione e tipo. Il tipo n > 0 è la riga n - 1 delle
    ''' tabelle dei valori limite di Psi (ClsProg.PsiLim); 0 indica una categoria senza valore
    ''' limite né posizione dell'isolante (strutture non omogenee, cassonetti); -n indica un codice
    ''' che vale come la categoria di tipo n, che lo sostituisce (ClsGiunto.Tipo).
    ''' </summary>
    Public categoriePonti As New Dictionary(Of String, Tuple(Of String, Integer)) From {
        {"Aa", Tuple.Create("Nodi a croce (sez. vert.)", 1)},
        {"Ab", Tuple.Create("Nodi a croce (sez. orizz.)", 2)},
        {"B", Tuple.Create("Balconi", 3)},
        {"Bw", Tuple.Create("Balconi con serramento", 4)},
        {"BW", Tuple.Create("Balconi con serramento", -4)},
        {"BW1", Tuple.Create("Balconi con serramento", -4)},
        {"BW2", Tuple.Create("Balconi con serramento", -4)},
        {"Ca", Tuple.Create("Angoli convessi", 5)},
        {"Cb", Tuple.Create("Angoli concavi", 6)},
        {"C", Tuple.Create("Angoli", -5)},
        {"GF", Tuple.Create("Pavimenti controterra", 7)},
        {"GWa", Tuple.Create("Pareti controterra (sez. vert.)", 8)},
        {"GWb", Tuple.Create("Pareti controterra (sez. orizz.)", 9)},
        {"IF", Tuple.Create("Solai interpiano", 10)},
        {"NF", Tuple.Create("Solai verso ambienti non riscaldati", -10)},
        {"SF", Tuple.Create("Solai verso ambienti non riscaldati", -10)},
        {"IWa", Tuple.Create("Nodi parete interna/solaio", 11)},
        {"IWb", Tuple.Create("Nodi parete interna/parete esterna", 12)},
        {"P", Tuple.Create("Pilastri", 13)},
        {"PP", Tuple.Create("Piani pilotis", 14)},
        {"R", Tuple.Create("Coperture", 15)},
        {"S", Tuple.Create("Cambiamenti di spessore o materiale", 16)},
        {"T", Tuple.Create("Terrazze", 17)},
        {"Wa", Tuple.Create("Serramenti: davanzali", 18)},
        {"W", Tuple.Create("Serramenti", -18)},
        {"Wb", Tuple.Create("Serramenti: spalle", 19)},
        {"Wc", Tuple.Create("Serramenti: architravi", 20)},
        {"Wd", Tuple.Create("Serramenti: architravi con cassonetto", -20)},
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
