Module start_uninstall
    ''' <summary>The installer runs this with the argument name="N" (its UI level).</summary>
    Sub Main()
        Call New uninstallActions().startUninstall()
    End Sub
End Module
