Imports System.Windows.Forms
Imports MicroFour.StrataFrame.Data

Module Program

  ' The start: the sample database lives beside the program.
  Sub Main()
    SqliteDataSource.DataFolder = Application.StartupPath
    Application.Run(New Form1())
  End Sub

End Module
