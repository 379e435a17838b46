Imports System.Net
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives a test a fresh working folder, made the current directory as the program expects, and its
''' own game-server stand-in on a free port serving a copy of the sample pages, with every download
''' sent there. Forms opened through Open are closed at the end.
''' </summary>
Public Class TestEnv
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "sangokusi-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Pages As String = Path.Combine(Folder, "pages")
    Private ReadOnly opened As New List(Of Form)

    Public Sub New()
        Directory.CreateDirectory(Pages)
        For Each name As String In GameServer.Pages
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pages", name), Path.Combine(Pages, name))
        Next
        Directory.SetCurrentDirectory(Folder)
        ' A fresh program starts with empty lists; SanInitialize reloads everything else.
        For Each list As Collections.ArrayList In {ListCountry, ListCountryALL, ListChara}
            list.Clear()
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim server As New Threading.Thread(Sub() GameServer.Serve(listener, Pages))
        server.IsBackground = True
        server.Start()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
    End Sub

    ''' <summary>Replaces a page that the stand-in serves.</summary>
    Public Sub WritePage(ByVal name As String, ByVal text As String)
        File.WriteAllText(Path.Combine(Pages, name), text)
    End Sub

    ''' <summary>
    ''' A ranking.cgi in the shape update_chara reads, from entries "国名=A(1) B(2)"; an entry
    ''' "無所属国=X Y " comes last.
    ''' </summary>
    Public Shared Function RankingPage(ByVal ParamArray countries As String()) As String
        Dim page As String = "<HTML><BODY>" & vbLf
        For Each entry As String In countries
            Dim name As String = entry.Substring(0, entry.IndexOf("="))
            page &= "<TABLE width=60%><TBODY><TR><TD><font color=#ffffff><B>" & name & "</font></B></TD></TR>" & vbLf
            page &= "<TR><TD>" & vbLf & "-" & vbLf
            If name <> "無所属国" Then page &= "</TD></TR>" & vbLf & "<TR><TD>" & vbLf
            page &= "<TR><TD>" & entry.Substring(entry.IndexOf("=") + 1) & vbLf
        Next
        Return page & "</BODY></HTML>" & vbLf
    End Function

    ''' <summary>An index.cgi listing logged-in players from entries "国名=名前" (国 for none).</summary>
    Public Shared Function LoginPage(ByVal ParamArray players As String()) As String
        Dim page As String = "<HTML><BODY>" & vbLf
        For Each entry As String In players
            page &= "<a title=""" & entry.Replace("=", """><font color=#ff0000>●</font>") & " &nbsp;</a>" & vbLf
        Next
        Return page & "</BODY></HTML>" & vbLf
    End Function

    ''' <summary>Opens a form as the program does (Show, so its Load runs).</summary>
    Public Function Open(Of T As {Form, New})() As T
        Dim frm As New T
        opened.Add(frm)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Starts the program's main screen, whose Load runs SanInitialize.</summary>
    Public Function StartMain() As Main
        Return Open(Of Main)()
    End Function

    ''' <summary>The values of one column, row by row, of a DataTable or a DataView.</summary>
    Public Shared Function Cells(ByVal table As Object, ByVal column As String) As String()
        Dim values As New List(Of String)
        For Each row As Object In If(TypeOf table Is DataTable, CType(table, DataTable).Rows, table)
            values.Add(row(column).ToString())
        Next
        Return values.ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In opened
            If Not frm.IsDisposed Then frm.Close()
        Next
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Folder, True)
    End Sub
End Class
