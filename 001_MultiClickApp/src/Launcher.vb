''' <summary>
''' Shows TimeSyncDialog modally with a wait cursor only if some command-line argument equals
''' z1AppId, then ends the process either way.
''' </summary>
Module Launcher

 Public Const z1AppId = "mcb5"
 Public Const z1AppNme = "『マルチクリック番５』"
 Public Const z1AppVer = "5.0.0.00.a"

 <STAThread()>
 Sub Main()

  Dim bFlg As Boolean = False

  ' Element zero is the executable path, so it is compared against z1AppId as well.
  For Each qArg In System.Environment.GetCommandLineArgs()
   If qArg = z1AppId Then
    bFlg = True
   End If
  Next

  If bFlg Then
   Application.EnableVisualStyles()
   Dim frmTme As New TimeSyncDialog()
   frmTme.Cursor = Cursors.WaitCursor
   frmTme.ShowDialog()
   frmTme.Dispose()
  End If

  Application.Exit()
  End

 End Sub

End Module
