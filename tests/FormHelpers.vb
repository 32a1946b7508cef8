''' <summary>Starts frmDDNS as the program does and drives it through its message loop.</summary>
Module FormHelpers

    Public ReadOnly ConfigFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "RalverelDDNS", "config.dat")

    Public Sub WriteConfig(ByVal ParamArray lines As String())
        Directory.CreateDirectory(Path.GetDirectoryName(ConfigFile))
        File.WriteAllLines(ConfigFile, lines)
    End Sub

    Public Function StartForm() As frmDDNS
        Dim form As New frmDDNS()
        form.Show()
        ' lets the window manager finish minimizing it
        Dim settled As Date = Now.AddSeconds(1.5)
        WaitFor(Function() Now > settled)
        Return form
    End Function

    ''' <summary>Pumps messages until the condition holds; fails after ten seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until condition()
            Assert.True(Now < deadline, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Accepts the form's connection on 127.0.0.1:80 and returns its first request.</summary>
    Public Function Accept(ByVal listener As TcpListener, ByRef client As TcpClient) As String
        Dim pending As Threading.Tasks.Task(Of TcpClient) = listener.AcceptTcpClientAsync()
        WaitFor(Function() pending.IsCompleted)
        client = pending.Result
        Return Receive(client)
    End Function

    ''' <summary>Waits for the form's next request on the connection and returns it.</summary>
    Public Function Receive(ByVal client As TcpClient) As String
        WaitFor(Function() client.Available > 0)
        Dim data(client.Available - 1) As Byte
        client.GetStream().Read(data, 0, data.Length)
        Return Text.Encoding.ASCII.GetString(data)
    End Function

    ''' <summary>Raises the button's Click as a user's click does (PerformClick needs the window on screen).</summary>
    Public Sub ClickButton(ByVal button As Button)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    Public Function ShowsIcon(ByVal form As frmDDNS, ByVal name As String) As Boolean
        Using icon As New Drawing.Bitmap(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "icons", name))
            Return CType(form.imgStatus.Image, Drawing.Bitmap).GetPixel(0, 0) = icon.GetPixel(0, 0)
        End Using
    End Function

End Module

''' <summary>Runs a class's tests in the order they are written.</summary>
Public Class DeclarationOrderer
    Implements Xunit.Sdk.ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As Abstractions.ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(t) t.TestMethod.Method.ToRuntimeMethod().MetadataToken)
    End Function
End Class
