Imports System.IO

'*********************************************************************************
'   STAND-IN for the outside programs that the main program starts and that are not part of
'   this source: TALNOREL_MySchedule.NX.exe (beside TorbeRa.NX.exe), the volume mixer
'   (SndVol.exe / sndvol32.exe, found in the working folder, i.e. the program's folder) and
'   TALNOREL_MyPlan(.NX).exe, TALNOREL_MyGarden.NX.exe, TALNOREL_IDKeeper.NX.exe (found through
'   their App_Path settings). One program under all these names (the build copies it into bin/).
'   It does the program's work no more than to say it ran: it appends a line with its name and
'   arguments to outside_programs.log in its folder and ends at once with exit code 0.
'*********************************************************************************
Module OutsideProgram
    Function Main(ByVal args As String()) As Integer
        Dim exe As String = System.Reflection.Assembly.GetEntryAssembly().Location
        File.AppendAllText(Path.Combine(Path.GetDirectoryName(exe), "outside_programs.log"),
                           Path.GetFileName(exe) & " " & String.Join(" ", args) & vbLf)
        Return 0
    End Function
End Module
