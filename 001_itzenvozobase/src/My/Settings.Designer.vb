Namespace My

    '''<summary>Impostazioni della libreria. Public: il programma legge BShow.</summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Public NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        '''<summary>Mostra l'avviso sulla nuova normativa all'apertura dei dati dell'edificio.</summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property BShow() As Boolean
            Get
                Return CType(Me("BShow"), Boolean)
            End Get
            Set
                Me("BShow") = Value
            End Set
        End Property

        '''<summary>Indirizzo del file con la versione più recente e il collegamento per scaricarla.</summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.produttore.example/aggiornamenti/pan8.txt")>
        Public Property IndirizzoAggiorn() As String
            Get
                Return CType(Me("IndirizzoAggiorn"), String)
            End Get
            Set
                Me("IndirizzoAggiorn") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Public Module MySettingsProperty
        Public ReadOnly Property Settings() As Global.it.zenvozo.base.My.MySettings
            Get
                Return Global.it.zenvozo.base.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
