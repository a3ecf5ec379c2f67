Public Module info

    ''' <summary>
    ''' Informazioni del progetto e del cliente (finestra INFO_CONFIG). pwd e' la password cifrata,
    ''' "-" se non c'e'.
    ''' </summary>
    Public Structure tINFO
        Public projname As String
        Public projauth As String
        Public projdate As Date
        Public pwd As String
        Public clientinfo As String
        Public clientAmplifier As String
        Public clientFirmware As String
        Public clientNote As String
        Public clientSLT As String
        Public clientSoftware As String
        Public clientSystem As String
        Public clientUPS As String
        Public clientUser As String
    End Structure

End Module
