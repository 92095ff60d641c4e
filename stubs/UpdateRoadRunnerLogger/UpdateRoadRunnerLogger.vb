' Stand-in for the Road Runner Logger installer, which belongs to the logger itself and is not rebuilt here.
Module UpdateRoadRunnerLogger
    Sub Main()
        Console.WriteLine("UpdateRoadRunnerLogger stand-in was started (the real installer is not part of this project)")
    End Sub
End Module
