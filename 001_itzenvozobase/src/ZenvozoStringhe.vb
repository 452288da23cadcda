''' <summary>Testi e tabelle fisse dei calcoli e della relazione.</summary>
Public Module ZenvozoStringhe
    ''' <summary>
    ''' Categorie dei ponti termici (UNI EN ISO 14683): descrizione e Ψ [W/mK] con isolante
    ''' esterno, interno, in intercapedine. Ψ = 0 con isolante esterno: categoria non proposta.
    ''' </summary>
    Public ReadOnly categoriePonti As New Dictionary(Of String, Tuple(Of String, Double, Double, Double)) From {
        {"R", Tuple.Create("Copertura - parete", 0.55, 0.75, 0.6)},
        {"B", Tuple.Create("Balcone", 0.55, 0.95, 0.9)},
        {"C", Tuple.Create("Angolo tra pareti", 0.1, 0.05, 0.1)},
        {"IF", Tuple.Create("Solaio intermedio - parete", 0.1, 0.95, 0.6)},
        {"IW", Tuple.Create("Parete interna - parete", 0.05, 0.95, 0.6)},
        {"GF", Tuple.Create("Solaio contro terra - parete", 0.6, 0.5, 0.6)},
        {"P", Tuple.Create("Pilastro", 0.1, 0.9, 0.9)},
        {"W", Tuple.Create("Serramento - parete", 0.0, 0.0, 0.0)}}

    Private ReadOnly orient As String(,) = {{"Orizzontale interna", "int"}, {"Pavimento", "pav"}, {"Orizzontale", "Oriz."},
        {"Sud", "S"}, {"Sud-Est", "SE"}, {"Est", "E"}, {"Nord-Est", "NE"}, {"Nord", "N"}, {"Nord-Ovest", "NO"},
        {"Ovest", "O"}, {"Sud-Ovest", "SO"}}

    ''' <summary>Esposizione -2..8: nome esteso e sigla.</summary>
    Public Function Sorient(o As Integer) As Tuple(Of String, String)
        If o < -2 OrElse o > 8 Then Return Tuple.Create("", "")
        Return Tuple.Create(orient(o + 2, 0), orient(o + 2, 1))
    End Function

    ''' <summary>Ambienti non riscaldati (UNI/TS 11300-1), indice TipoAmbNrisc 1..11 come in ClsCondSup.</summary>
    Public ReadOnly StipoAmbNrisc As String() = {"",
        "Sottotetto fortemente ventilato",
        "Sottotetto ventilato, copertura non isolata",
        "Sottotetto non ventilato o copertura isolata",
        "Ambiente con una parete esterna",
        "Ambiente senza serramenti esterni e con almeno due pareti esterne",
        "Ambiente con serramenti esterni e con almeno due pareti esterne",
        "Ambiente con tre pareti esterne",
        "Piano interrato o seminterrato senza finestre",
        "Piano interrato o seminterrato con finestre",
        "Area interna di circolazione senza pareti esterne",
        "Area di circolazione liberamente ventilata"}

    ''' <summary>Combustibili: nome, emissione [g CO2/kWh], potere calorifico [kWh per unità].</summary>
    Public ReadOnly combustibili As IList(Of Tuple(Of String, Double, Double)) = {
        Tuple.Create("Metano [Sm³]", 199.8, 9.45),
        Tuple.Create("GPL [kg]", 227.0, 12.8),
        Tuple.Create("Gasolio [l]", 267.0, 10.0),
        Tuple.Create("Pellet [kg]", 0.0, 4.9),
        Tuple.Create("Energia elettrica [kWh]", 460.0, 1.0)}
End Module
