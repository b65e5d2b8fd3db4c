''' <summary>
''' A WPF application joined to the library as the code expects: one AppSkin in the application's
''' resources as "MyAppSkin", a style and view set through DorreRen, and one window bound to them.
''' It runs on Windows only.
''' </summary>
Module Program

    <STAThread>
    Sub Main()
        Dim oApp As New Application()
        Dim oAppSkin As New AppSkin()
        oApp.Resources.Add("MyAppSkin", oAppSkin)

        DorreRen.SetView("Office 2010", "TasksMain")

        Dim oWin As New Window()
        oWin.SetBinding(Control.FontSizeProperty, New Binding("DefaultFontSize") With {.Source = oAppSkin})
        oWin.Background = New BrushConverter().ConvertFromString(DorreRen.bgBodyFill)
        oWin.Content = New TextBlock() With {
            .Text = DorreRen.CurrentSkin & ", " & DorreRen.CurrentView & ": " & DorreRen.DoNotShowAgain}
        AppSkin.SetSizeFromAppSkin(oWin, 800, 600)
        oApp.Run(oWin)
    End Sub

End Module
