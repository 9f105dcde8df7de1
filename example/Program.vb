' The one short example: signs a user in and opens the control named on the command line.
'   example <control> [user]
' The user comes from the command line, else from [signin] username of the settings file.
Imports qualafen.data
Imports qualafen.presentation.zalravio

Module Program

    Function Main(ByVal args() As String) As Integer
        Application.EnableVisualStyles()
        If args.Length < 1 Then
            Console.WriteLine("usage: example <ucPlayLite|ucPlay|ucPlaybackOptions|ucFootPedal|ucReportDateSelect|ucSpellCheckTest|ucSpellcheckSettings> [user]")
            ' Exit code 2 marks a usage error, as for an unknown control below; every shown
            ' control returns 0.
            Return 2
        End If
        ' Set before any control is created, since ucPlay's constructor builds its singleton key
        ' from this username.
        DllDeclarations.MyGlobals.Username = If(args.Length > 1, args(1), clsSharedMethod.ReadUserIniValue("signin", "username", "", False))

        Select Case args(0)
            Case "ucPlayLite" : Call New ucPlayLite().ShowDialogOnMdiChild()
            Case "ucPlay" : Call New ucPlay().ShowDialogOnMdiChild()
            Case "ucFootPedal" : Call New ucFootPedal().ShowDialogOnMdiChild()
            Case "ucSpellCheckTest" : Call New ucSpellCheckTest().ShowDialogOnMdiChild()
            Case "ucSpellcheckSettings" : Call New ucSpellcheckSettings().ShowDialogOnMdiChild()
            Case "ucPlaybackOptions"
                ' Nothing comes back when the dialog is left by Exit, as ucPlay's
                ' ModifyPlaybackSettings also expects.
                Dim s As clsZalravio.sPlaybackSettings = ucPlaybackOptions.GetSettings()
                If s Is Nothing Then
                    Console.WriteLine("no settings")
                Else
                    ' sPlaybackSettings holds public fields rather than properties, so GetFields
                    ' lists each setting, one name=value line apiece.
                    For Each f As Reflection.FieldInfo In s.GetType.GetFields
                        Console.WriteLine("{0}={1}", f.Name, f.GetValue(s))
                    Next
                End If
            Case "ucReportDateSelect"
                Dim lst As List(Of Date) = ucReportDateSelect.GetDateRange()
                ' An empty list means cancelled; otherwise lst(0) is the start and lst(1) the end.
                Console.WriteLine(If(lst.Count = 0, "cancelled", String.Format("from {0:d} to {1:d}", lst(0), lst(1))))
            Case Else
                Console.WriteLine("unknown control " & args(0))
                Return 2
        End Select
        Return 0
    End Function

End Module
