Module Launcher

 Public Const z1AppId = "mcb5"
 Public Const z1AppNme = "『マルチクリック番５』"
 Public Const z1AppVer = "5.0.0.00.a"

 <STAThread()>
 Sub Main()

  Dim isl As Boolean = False

  For Each cls In System.Environment.GetCommandLineArgs()
   If cls = z1AppId Then
    isl = True
   End If
  Next

  If isl Then
   Application.EnableVisualStyles()
   Dim ccx As New TimeSyncDialog()
   ccx.Cursor = Cursors.WaitCursor
   ccx.ShowDialog()
   ccx.Dispose()
  End If

  Application.Exit()
  End

 End Sub

End Module
