''' <summary>
''' Codici dell'ambiente ai lati di una struttura (BsupE, BsupI): 0 riscaldato, 1 non riscaldato,
''' 2 terreno, 3 vespaio aerato, 4 esterno.
''' </summary>
Public Enum TipoAmb As Byte
    nonRiscNonContr = 0
    nonRiscPartiz = 1
    SpazioContr = 2
    SolaioSosp = 3
    EsternoCop = 4
End Enum

''' <summary>Codici dell'ambiente esterno (BsupE) usati dall'albero del progetto.</summary>
Public Enum Enu3DI6 As Byte
    CalcoloNonPresente = 1
    EN_ISO_13786 = 4
End Enum

''' <summary>Codici dell'ambiente interno (BsupI) usati dall'albero del progetto.</summary>
Public Enum Enu4DI7 As Byte
    BCostante = 0
End Enum

''' <summary>Esito di una verifica: 0 non verificata, 1 verificata, 2 non prevista.</summary>
Public Enum Verifica As Byte
    OK = 1
    NoVer = 2
End Enum

''' <summary>Posizioni della struttura nello schema dell'edificio (Tag 1..17 delle etichette).</summary>
Public Enum e_Posizione
    p1 = 1 : p2 : p3 : p4 : p5 : p6 : p7 : p8 : p9 : p10 : p11 : p12 : p13 : p14 : p15 : p16 : p17
End Enum

''' <summary>Codici dell'ambiente esterno dei pannelli.</summary>
Public NotInheritable Class PannelloBase
    Private Sub New()
    End Sub
    Public Enum SuperioreE As Byte
        solaioContrTerra = 2
        Sotterr = 3
    End Enum
End Class
