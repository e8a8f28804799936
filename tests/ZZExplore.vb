Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class ZZExplore
    <Fact>
    Public Sub Explore()
        ClientSession.Start()
        Dim log As New System.Text.StringBuilder
        AddHandler AppDomain.CurrentDomain.FirstChanceException, Sub(s, e)
                                                                     SyncLock log
                                                                         log.AppendLine("FCE: " & e.Exception.GetType.Name & ": " & e.Exception.Message & vbLf & New Diagnostics.StackTrace(1, False).ToString.Split(vbLf.ToCharArray).Take(14).Aggregate("", Function(a, b) a & b & vbLf))
                                                                     End SyncLock
                                                                 End Sub
        Dim funcs = Environment.GetEnvironmentVariable("FUNCS").Split(","c)
        For Each fn In funcs
            SyncLock log
                log.AppendLine("===== " & fn)
            End SyncLock
            IO.File.AppendAllText("/tmp/areaD/exc.txt", "##### " & fn & vbLf)
            Dim f As Form = Nothing
            Try
                f = ClientSession.RunFunction(fn)
                Threading.Thread.Sleep(300)
                If Environment.GetEnvironmentVariable("SHOT") <> "" Then
                    ClientSession.OnUI(Sub() Application.DoEvents())
                    Threading.Thread.Sleep(700)
                    Process.Start("import", "-window root /tmp/areaD/" & fn & ".png").WaitForExit()
                End If
                Dim desc = ClientSession.OnUI(Function() If(f Is Nothing, "no form", f.Name & " '" & f.Text & "' " & Describe(f)))
                SyncLock log
                    log.AppendLine("FORM: " & desc)
                    log.AppendLine("MSGS: " & String.Join(" | ", ClientSession.Messages))
                End SyncLock
            Catch ex As Exception
                log.AppendLine("EXC: " & ex.ToString)
            End Try
            If f IsNot Nothing Then ClientSession.OnUI(Sub() f.Close())
        Next
        IO.File.WriteAllText("/tmp/areaD/explore.txt", log.ToString)
    End Sub

    Shared Function Describe(c As Control) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Control In c.Controls
            If TypeOf ch Is DataGridView Then sb.Append(" [DGV " & ch.Name & " rows=" & CType(ch, DataGridView).Rows.Count & "]")
            If TypeOf ch Is DataGrid Then sb.Append(" [DG " & ch.Name & "]")
            If TypeOf ch Is ComboBox Then sb.Append(" [CB " & ch.Name & " items=" & CType(ch, ComboBox).Items.Count & "]")
            sb.Append(Describe(ch))
        Next
        Return sb.ToString
    End Function
End Class
