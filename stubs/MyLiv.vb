' Stand-in for MyLiv.living, the vendor's dongle (USB key) check: the dongle's serial number that the
' cloud product library is sent, and the timer's check that the dongle is still there. This machine
' has no dongle: the serial is empty and every check refuses.
Option Compare Text

Namespace MyLiv
    Public Class living
        ''' <summary>The serial number of the dongle plugged in: none here, so "".</summary>
        Public Shared ReadOnly Property DOG_Serieal_NO As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>Checks that the dongle is present: Flag comes back False (no dongle).</summary>
        Public Shared Sub Check_Liv_Flag(ByRef Flag As Boolean)
            Flag = False
        End Sub
    End Class
End Namespace
