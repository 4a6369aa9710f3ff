Imports System.Reflection

''' <summary>
''' Opens the main window as the program does, and fills and runs its inputs the way a user does.
''' </summary>
Module FormHelper

    Function OpenForm() As OverPressure.frmMain
        Dim form As New OverPressure.frmMain
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Sub Compute(form As OverPressure.frmMain, w As String, r As String, theta As String)
        form.cboAnalysisType.SelectedIndex = 0
        form.txtTNTMass.Text = w
        form.txtStandoff.Text = r
        form.txtTheta.Text = theta
        form.Button1.PerformClick()
    End Sub

    Sub BackCalculate(form As OverPressure.frmMain, p As String, i As String, theta As String)
        form.cboAnalysisType.SelectedIndex = 1
        form.txtPressure.Text = p
        form.txtImpulse.Text = i
        form.txtAOI2.Text = theta
        form.Button2.PerformClick()
    End Sub

    'runs an action that shows a modal message box, closes the box and gives back its text
    Function MessageFrom(action As Action) As String
        Dim text As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                   If box Is Nothing Then Return
                                   text = Hidden(box, "msgbox_text")
                                   box.Close()
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return text
    End Function

    'runs an action with a recording xdg-open first on PATH, and gives back what it was handed
    Function HandedToOpener(action As Action, expected As Integer) As String()
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim log = IO.Path.Combine(folder, "opened.txt")
        Dim script = IO.Path.Combine(folder, "xdg-open")
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s\n' ""$1"" >> """ & log & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & IO.Path.PathSeparator & path)
        Try
            action()
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Dim handed = New String() {}
        Dim deadline = Date.Now.AddSeconds(10)
        Do While handed.Length < expected AndAlso Date.Now < deadline
            Threading.Thread.Sleep(100)
            If IO.File.Exists(log) Then handed = IO.File.ReadAllLines(log)
        Loop
        Return handed
    End Function

    'reads a field or calls a method that the form keeps to itself
    Function Hidden(target As Object, name As String, ParamArray args() As Object) As Object
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim field = target.GetType().GetField(name, flags)
        If field IsNot Nothing Then Return field.GetValue(target)
        Return target.GetType().GetMethod(name, flags).Invoke(target, args)
    End Function

End Module
