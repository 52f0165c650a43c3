Imports System.IO
Imports Xunit

''' <summary>The built service under Mono's service host and installer, each a process of its own.</summary>
Public Class ServiceTests
    ''' <summary>
    ''' The built exe lies in the test assembly's folder, which is also the working folder of each
    ''' child process.
    ''' </summary>
    Private Shared ReadOnly Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LeadAssembler.exe")

    ''' <summary>
    ''' A non-zero exit code fails the test, and the failure message includes the program's output.
    ''' </summary>
    Private Shared Function Run(ByVal program As String, ByVal arguments As String, Optional ByVal eventLogFolder As String = Nothing) As String
        Dim start As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Path.GetDirectoryName(Exe)}
        ' The child writes its event log entries to the given folder, not to this process's
        ' folder.
        If eventLogFolder IsNot Nothing Then start.EnvironmentVariables("MONO_EVENTLOG_TYPE") = "local:" & eventLogFolder
        Using child As Process = Process.Start(start)
            ' Standard output is read to the end before waiting for exit, so the child cannot
            ' block on a full pipe.
            Dim output As String = child.StandardOutput.ReadToEnd()
            child.WaitForExit()
            Assert.True(child.ExitCode = 0, program & " " & arguments & ": " & output)
            Return output
        End Using
    End Function

    ''' <summary>
    ''' The service writes its entries on its own schedule in another process, so this checks every
    ''' 200 ms and fails after 60 seconds.
    ''' </summary>
    Private Shared Sub WaitForEntry(ByVal folder As String, ByVal log As String, ByVal text As String)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
        Do Until LogText(log, folder).Contains(text)
            Assert.True(DateTime.Now < deadline, "No entry """ & text & """ in log " & log & ": " & LogText(log, folder))
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    <Fact>
    Public Sub StartsPausesContinuesAndStopsUnderMonoService()
        Dim folder As String = NewFolder()
        Dim lockFile As String = Path.Combine(folder, "LeadAssembler.lock")
        ' mono-service writes the service's process id to the lock file given with -l, and the
        ' kill calls below use it.
        Run("mono-service", "-l:" & lockFile & " " & Exe, folder)
        WaitForEntry(folder, "Application", "LeadAssembler Service Started()")
        WaitForEntry(folder, "LeadAssembler", "Service Started")
        Dim pid As String = File.ReadAllText(lockFile).Trim()
        ' USR1 pauses the service, USR2 continues it, and a plain kill (TERM) stops it.
        Run("kill", "-USR1 " & pid)
        WaitForEntry(folder, "LeadAssembler", "LeadAssembler Service Pauses")
        Run("kill", "-USR2 " & pid)
        WaitForEntry(folder, "LeadAssembler", "LeadAssembler Service Resumes")
        Run("kill", pid)
        WaitForEntry(folder, "LeadAssembler", "LeadAssembler Service Stopped")
    End Sub

    <Fact>
    Public Sub InstallerRunsProjectInstallerAndUninstalls()
        ' installutil reads an argument that starts with "/" as an option, so the exe goes by its name
        ' in its own folder.
        Dim installUtil As String = "/usr/lib/mono/4.5/installutil.exe"
        ' installutil runs the exe's installer, and its output shows the OnAfterInstall hook; the
        ' /u run shows OnAfterUninstall.
        Assert.Contains("OnAfterInstall", Run("mono", installUtil & " LeadAssembler.exe"))
        Assert.Contains("OnAfterUninstall", Run("mono", installUtil & " /u LeadAssembler.exe"))
    End Sub
End Class
