' Stand-in for the PC clock. Mono's Visual Basic runtime refuses the TimeOfDay and Today setters
' (PlatformNotSupportedException), so where the build is not on Windows MultiClickApp compiles this
' module in its root namespace, where it is found before Microsoft.VisualBasic's members.
' It prints the date and time that the program would set, and never changes this machine's clock.
Module PcClock

    Public WriteOnly Property TimeOfDay As Date
        Set(value As Date)
            Console.WriteLine("PC clock: time set to " & value.ToString("HH:mm:ss"))
        End Set
    End Property

    Public WriteOnly Property Today As Date
        Set(value As Date)
            Console.WriteLine("PC clock: date set to " & value.ToString("yyyy/MM/dd"))
        End Set
    End Property

End Module
