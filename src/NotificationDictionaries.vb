''' <summary>
''' Holds two lookup tables that turn numeric status codes reported by the valves into readable
''' messages. The module's constructor fills both tables once, before the module is first used. The
''' properties expose the tables, and assigning either property replaces the whole table rather than
''' merging into it.
''' </summary>
Module NotificationDictionaries

    Private Warning_Dict As Dictionary(Of Integer, String)

    ''' <summary>
    ''' This is a dictionary containing the powers of 2 warnings that the valves use. 
    ''' </summary>
    Public Property WarningDictionary As Dictionary(Of Integer, String)
        Get
            Return Warning_Dict
        End Get
        Set(value As Dictionary(Of Integer, String))
            Warning_Dict = value
        End Set
    End Property

    Private Error_Dict As Dictionary(Of Integer, String)

    ''' <summary>
    ''' This is a dictionary containing the powers of 2 errors that the valves use. 
    ''' </summary>
    Public Property ErrorDictionary As Dictionary(Of Integer, String)
        Get
            Return Error_Dict
        End Get
        Set(value As Dictionary(Of Integer, String))
            Error_Dict = value
        End Set
    End Property

    Sub New()
        ' Warning keys are single bits (1, 2, 4, 8, 16), so a reported value such as 9 (8 + 1) has
        ' no entry of its own and must be split into its set bits before lookup; 0 means no bit is
        ' set.
        WarningDictionary = New Dictionary(Of Integer, String)
        WarningDictionary.Add(0, "No warning stored. Status OK.")
        WarningDictionary.Add(1, "Valve required excessive power to open during home cycle.")
        WarningDictionary.Add(2, "Valve required excessive power to close during home cycle.")
        WarningDictionary.Add(4, "Valve backlash value too high.")
        WarningDictionary.Add(8, "Valve has not been homed during this power cycle. Positional accuracy may be decreased.")
        WarningDictionary.Add(16, "Valve has detected and corrected a position deviation.")

        ' Error keys run from 0 to 10 in steps of one, so each key is a whole code rather than a
        ' bit; looking up a code outside that range with the indexer throws KeyNotFoundException.
        ErrorDictionary = New Dictionary(Of Integer, String)
        ErrorDictionary.Add(0, "No error stored. Status OK.")
        ErrorDictionary.Add(1, "Valve has not yet been homed successfully.")
        ErrorDictionary.Add(2, "Homing failure. Valve failed to open.")
        ErrorDictionary.Add(3, "Homing failure. Valve failed to close.")
        ErrorDictionary.Add(4, "Homing failure. Valve failed to calibrate position.")
        ErrorDictionary.Add(5, "Homing failure. Failed to calibrate backlash.")
        ErrorDictionary.Add(6, "Homing failure. Failed to calibrate valve speed.")
        ErrorDictionary.Add(7, "Motor stalled opening.")
        ErrorDictionary.Add(8, "Motor stalled closing.")
        ErrorDictionary.Add(9, "Over temperature limit.")
        ErrorDictionary.Add(10, "Motor over current limit.")
    End Sub
End Module
