Imports System.Data.OleDb

''' <summary>Ponte termico lineare (UNI EN ISO 14683): trasmittanza lineica e lunghezza attribuita all'elemento.</summary>
Public Class ClsGiunto
    Inherits ClsInvolucro
    ''' <summary>
    ''' Order fixes the meaning of the BposIso codes 0, 1 and 2. BposIsoDescr and PsiLim both index
    ''' by that code, so reordering these texts changes what stored codes mean.
    ''' </summary>
    Private Shared ReadOnly posIso As String() = {"sul lato esterno", "sul lato interno", "in intercapedine"}
    ''' <summary>Testo "chiave - descrizione" della categoria.</summary>
    Public Property Tipo As String = ""
    ''' <summary>
    ''' Linear transmittance in W/(m·K), since Ht multiplies it by a length in metres to give W/K.
    ''' </summary>
    Public Property Psi As Double
    ''' <summary>Posizione dell'isolante: 0 esterno, 1 interno, 2 intercapedine, -1 non indicata.</summary>
    Public Property BposIso As Integer = -1
    ''' <summary>
    ''' Full length of the junction [m], before Perc0 takes this element's share.
    ''' </summary>
    Public Property Lungh0 As Double
    ''' <summary>Quota della lunghezza attribuita a questo elemento [%].</summary>
    Public Property Perc0 As Double = 100

    Public ReadOnly Property Cat As String
        Get
            ' Category key is the text before the first " - ", trimmed. For example, "C1 - angolo"
            ' gives "C1". Text without the separator is returned whole, and Nothing gives "".
            Return If(Tipo, "").Split({" - "}, StringSplitOptions.None)(0).Trim
        End Get
    End Property
    Public Property BposIsoDescr As String
        Get
            ' A negative code, meaning not indicated, gives an empty description.
            Return If(BposIso >= 0, posIso(BposIso), "")
        End Get
        Set(value As String)
            ' Text not in posIso, including "", gives IndexOf -1, which means not indicated.
            BposIso = Array.IndexOf(posIso, value)
        End Set
    End Property
    ''' <summary>Ψ di riferimento della categoria per la posizione dell'isolante.</summary>
    Public ReadOnly Property PsiLim As Double?
        Get
            ' Nothing when the position is not indicated or the category has no entry in the
            ' reference table.
            If BposIso < 0 OrElse Not ZenvozoStringhe.categoriePonti.ContainsKey(Cat) Then Return Nothing
            With ZenvozoStringhe.categoriePonti(Cat)
                ' Item2, Item3 and Item4 hold the reference Ψ for exterior, interior and cavity
                ' insulation, selected by BposIso 0, 1 and 2.
                Return {.Item2, .Item3, .Item4}(BposIso)
            End With
        End Get
    End Property
    Public ReadOnly Property LunghTot As Double
        Get
            ' Example: Lungh0 = 4 m and Perc0 = 50 give 2 m.
            Return Lungh0 * Perc0 / 100
        End Get
    End Property
    ''' <summary>Coefficiente di scambio del ponte [W/K].</summary>
    Public ReadOnly Property Ht As Double
        Get
            ' Example: Psi = 0.1 W/(m·K) over 2 m gives 0.2 W/K.
            Return Psi * LunghTot
        End Get
    End Property

    Protected Overrides Function CreaCopia() As ClsInvolucro
        ' The base creates an instance of the runtime type, so the cast to ClsGiunto holds. Only
        ' the fields of this class are copied here.
        Dim cp As ClsGiunto = MyBase.CreaCopia
        cp.Tipo = Tipo : cp.Psi = Psi : cp.BposIso = BposIso : cp.Lungh0 = Lungh0 : cp.Perc0 = Perc0
        Return cp
    End Function

    Public Overrides Sub Apri(DR As IDataReader)
        ' Every column is optional. A missing or DBNull column leaves the current value, because
        ' HaColonna is false for both.
        MyBase.Apri(DR)
        If HaColonna(DR, "tipo") Then Tipo = DR("tipo").ToString
        If HaColonna(DR, "psi") Then Psi = CDbl(DR("psi"))
        If HaColonna(DR, "bPosIso") Then BposIso = CInt(DR("bPosIso"))
        If HaColonna(DR, "lungh0") Then Lungh0 = CDbl(DR("lungh0"))
        If HaColonna(DR, "perc0") Then Perc0 = CDbl(DR("perc0"))
    End Sub

    ''' <summary>Ponte numero ID della parete IDpar (x non usato).</summary>
    Public Sub Salva(cnn As OleDbConnection, ID As Integer, x As Integer, tabella As String, IDpar As Integer)
        ' The table name is interpolated. Values follow the placeholder order, and a Nothing Descr
        ' or Tipo is stored as "".
        Using cmd = Comando(cnn, $"INSERT INTO {tabella} (ID, IDpar, descr, tipo, psi, bPosIso, lungh0, perc0) VALUES (@ID, @IDpar, @descr, @tipo, @psi, @bPosIso, @lungh0, @perc0)",
                                            ID, IDpar, If(Descr, ""), If(Tipo, ""), Psi, BposIso, Lungh0, Perc0)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
