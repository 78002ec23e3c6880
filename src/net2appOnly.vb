''' <summary>
''' Values that belong to this program alone.
''' </summary>
Public Module net2appOnly

    ''' <summary>
    ''' The code name of the program: its section in general.ini.
    ''' </summary>
    Public Const SCN As String = "WIPE"

End Module
