Imports System.Runtime.CompilerServices

''' <summary>
''' Funzioni di utilità: conversioni di testo, mesi, pressione di saturazione, matrici complesse.
''' </summary>
Public Module ZenvozoUtil
    Private ReadOnly nomiMesi As String() = {"", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno",
        "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre"}
    Private ReadOnly giorni As Integer() = {0, 31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
    Public Const WM_SETREDRAW As Integer = 11

    ''' <summary>Pressione di saturazione [Pa] a T [°C] (UNI EN ISO 13788, appendice E).</summary>
    Public Function PressSat(T As Double, Optional modo As Integer = 0) As Double
        If T >= 0 Then Return 610.5 * Math.Exp(17.269 * T / (237.3 + T))
        Return 610.5 * Math.Exp(21.875 * T / (265.5 + T))
    End Function

    ''' <summary>Umidità assoluta [g/kg] alla pressione di vapore pv [Pa].</summary>
    Public Function UmidAss(pv As Double) As Double
        Return 622 * pv / (101325 - pv)
    End Function

    ''' <summary>Numero scritto con la virgola o con il punto; 0 se il testo non è un numero.</summary>
    <Extension()>
    Public Function Val(s As String) As Double
        If s Is Nothing Then Return 0
        Return Conversion.Val(s.Replace(",", ".").Replace(" ", ""))
    End Function

    Public Function VirgPunto(s As String) As String
        Return s.Replace(",", ".")
    End Function

    ''' <summary>Raddoppia gli apici, per il testo dentro una stringa SQL.</summary>
    <Extension()>
    Public Function Apo2(s As String) As String
        Return s.Replace("'", "''")
    End Function

    ''' <summary>Filtro dei tasti: solo cifre e tasti di controllo.</summary>
    Public Function Interi(ByRef c As Char) As Char
        If Char.IsDigit(c) OrElse Char.IsControl(c) Then Return c
        c = Chr(0)
        Return c
    End Function

    ''' <summary>Filtro dei tasti: cifre, segno, separatore decimale e tasti di controllo.</summary>
    Public Function Reali(ByRef c As Char) As Char
        If Char.IsDigit(c) OrElse Char.IsControl(c) OrElse c = "-"c OrElse c = ","c OrElse c = "."c Then Return c
        c = Chr(0)
        Return c
    End Function

    ''' <summary>Applica il filtro numerico alle caselle di testo della maschera, tranne quella della località.</summary>
    Public Sub BindMathLogic(frm As Control)
        For Each c As Control In frm.Controls
            If TypeOf c Is TextBox AndAlso Not c.Name.EndsWith("Loc", StringComparison.OrdinalIgnoreCase) Then
                AddHandler c.KeyPress, Sub(s, e) e.KeyChar = Reali(e.KeyChar)
            End If
            BindMathLogic(c)
        Next
    End Sub

    ''' <summary>Lettera della colonna Excel n (1 = A, 27 = AA).</summary>
    Public Function ColonnaLettera(n As Integer) As String
        Dim s As String = ""
        While n > 0
            s = ChrW(AscW("A"c) + (n - 1) Mod 26) & s
            n = (n - 1) \ 26
        End While
        Return s
    End Function

    ''' <summary>Numero della colonna Excel dalle lettere (A = 1); 0 se il testo è vuoto.</summary>
    Public Function LetteraColonna(s As String) As Integer
        Dim n As Integer = 0
        For Each c As Char In s.Trim.ToUpper
            n = n * 26 + AscW(c) - AscW("A"c) + 1
        Next
        Return n
    End Function

    Public Function Mese(m As Integer) As String
        If m < 1 OrElse m > 12 Then Return ""
        Return nomiMesi(m)
    End Function

    Public Function GiorniMese(m As Integer) As Integer
        Return giorni(m)
    End Function

    ''' <summary>Ultima ora (1..8760) del giorno d in un anno di 365 giorni.</summary>
    Public Function DataToOra(d As Date) As Integer
        Dim g As Integer = d.Day
        If d.Month = 2 AndAlso g > 28 Then g = 28
        Return 24 * New Date(2015, d.Month, g).DayOfYear
    End Function

    Public Function Interp(x As Double, x1 As Double, x2 As Double, y1 As Double, y2 As Double) As Double
        If x2 = x1 Then Return y1
        Return y1 + (y2 - y1) * (x - x1) / (x2 - x1)
    End Function

    ''' <summary>Prodotto righe per colonne A × B di due matrici 2×2 complesse.</summary>
    Public Function ProdMat(A As ClsMatrCompl, B As ClsMatrCompl) As ClsMatrCompl
        Dim ris As New ClsMatrCompl
        ris.Z11 = A.Z11 * B.Z11 + A.Z12 * B.Z21
        ris.Z12 = A.Z11 * B.Z12 + A.Z12 * B.Z22
        ris.Z21 = A.Z21 * B.Z11 + A.Z22 * B.Z21
        ris.Z22 = A.Z21 * B.Z12 + A.Z22 * B.Z22
        Return ris
    End Function

    ''' <summary>WM_SETREDRAW senza user32: sospende e riprende il ridisegno del controllo.</summary>
    Public Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As Boolean, lParam As Integer) As Integer
        Dim ctl As Control = Control.FromHandle(hWnd)
        If ctl Is Nothing OrElse msg <> WM_SETREDRAW Then Return 0
        If wParam Then
            ctl.ResumeLayout()
            ctl.Invalidate(True)
        Else
            ctl.SuspendLayout()
        End If
        Return 0
    End Function

    Public Sub EnableDoubleBuffered(ctl As Control)
        GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(ctl, True, Nothing)
    End Sub
End Module
