''' <summary>
''' Shared settings for the startup folder, the selected protocol as an Integer from Protocols,
''' CASTimer, ComPort and RucniVstup.
''' </summary>
Public Class konstanty
    Enum Protocols
        CAS
        CONTINOUS
        ASC
        ONDE
        PRECIA
        SMART
    End Enum
    Public Shared StartupPath As String = "" 'aplikační složka
    ''' <summary>
    ''' CAS is the first member, so the default is 0.
    ''' </summary>
    Public Shared ComProtocol As Integer = Protocols.CAS
    Public Shared CASTimer As Integer = 150
    'Nastaveni portu a vah
    Public Shared ComPort As Integer = 1
    Public Shared RucniVstup As Boolean = False


End Class
