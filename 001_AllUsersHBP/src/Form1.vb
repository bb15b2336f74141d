Public Class Form1

    Public Sub New()
        InitializeComponent()
        ' Main also runs each time a Form1 is built.
        Main()
    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        Dim strLnkFilespec, strLnkPath As String
        Dim strLnkName As String
        Dim arrPaths() As String
        Dim intFirstSlashIndex As Integer
        Dim intSecondSlashIndex As Integer
        Dim strDriveLetter As String
        Dim strUserPath As String
        Dim strCommonStartupLnkPath As String

        Try
            strLnkName = "Holy Bible Project"
            strLnkPath = Environment.GetFolderPath(Environment.SpecialFolder.Startup)

            'Cut off strLnkPath at the second backslash:
            'strLnkPath = C:\Documents and Settings\USERNAME\Start Menu\Programs\Startup\
            'Get drive letter (strDriveLetter = C:)
            'Get user name (strUserPath = \Documents and Settings\USERNAME)
            intFirstSlashIndex = strLnkPath.IndexOf("\", 1)
            ' For "C:\Documents and Settings\USERNAME\...", the backslashes sit at indexes 2 and
            ' 25, so the 1-based Mid calls give "C:" and "\Documents and Settings", which is the
            ' folder holding the profiles.
            intSecondSlashIndex = strLnkPath.IndexOf("\", intFirstSlashIndex + 1)
            strDriveLetter = Mid(strLnkPath, 1, intFirstSlashIndex)
            strUserPath = Mid(strLnkPath, intFirstSlashIndex + 1, intSecondSlashIndex - intFirstSlashIndex)

            'Build path of Common Startup Folder
            'where we want to delete the Holy Bible Project shortcut:
            strCommonStartupLnkPath = strDriveLetter & strUserPath

            'Delete HBP Shortcut for all users:
            arrPaths = System.IO.Directory.GetDirectories(strCommonStartupLnkPath, "All Users*")
            For Each strPath As String In arrPaths
                strLnkFilespec = strPath & "\Start Menu\Programs\Startup\" & strLnkName & ".lnk"
                If System.IO.File.Exists(strLnkFilespec) = True Then
                    ' Clearing read-only lets Delete succeed; otherwise it throws and the catch
                    ' skips the remaining folders.
                    System.IO.File.SetAttributes(strLnkFilespec, System.IO.FileAttributes.Normal)
                    System.IO.File.Delete(strLnkFilespec)
                End If
            Next

        Catch ex As Exception
            'do nothing
        End Try
    End Sub

End Class
