Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The tests' own data: cs2002 and jinryo01 are dropped and made anew from db/schema.sql on the server that
' db/start.sh started (CYROTIX_DB_PORT, default 3306), and the module's connection and settings point at them.
' A message box that the code under test shows is answered with Answer and its text kept in Messages.
Public Module TestDb
    ''' <summary>
    ''' Reset clears Messages and sets Answer back to Yes before each test's seed.
    ''' </summary>
    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private WithEvents closer As Timer

    Private ReadOnly Property ConnStr As String
        Get
            ' The port comes from CYROTIX_DB_PORT and falls back to 3306 when the variable is
            ' unset.
            Return $"server=127.0.0.1;port={If(Environment.GetEnvironmentVariable("CYROTIX_DB_PORT"), "3306")};user id=cyrotix;password=cyrotix;charset=utf8mb4;allow user variables=true"
        End Get
    End Property

    Public Sub Reset()
        Using con As New MySqlConnection(ConnStr)
            con.Open()
            ' Both databases are dropped and then rebuilt by running schema.sql, which is read
            ' from the test binaries' directory.
            Call New MySqlCommand("DROP DATABASE IF EXISTS cs2002; DROP DATABASE IF EXISTS jinryo01;", con).ExecuteNonQuery()
            Call New MySqlScript(con, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"))).Execute()
        End Using
        ' The shared connection from the previous test is closed before it is replaced with one
        ' opened on cs2002.
        If myCon IsNot Nothing Then myCon.Close()
        myCon = New MySqlConnection(ConnStr & ";database=cs2002")
        myCon.Open()
        WSREC.DBDir = "cs2002" : WSREC.JinryoDir = "jinryo"
        WSREC.Setup30 = "N" : WSREC.Setup136 = "1" : WSREC.Setup153 = "N" : WSREC.Setup192 = "N"
        WSREC.Setup204 = "N" : WSREC.Setup206 = "N" : WSREC.Setup240 = "N" : WSREC.ChurbangPrt = "" : WSREC.UseSign = False
        Messages.Clear()
        Answer = DialogResult.Yes
        ' The timer is created only on the first Reset and then keeps ticking every 100 ms across
        ' all tests.
        If closer Is Nothing Then closer = New Timer With {.Interval = 100, .Enabled = True}
    End Sub

    Public Sub Exec(sql As String, ParamArray args() As Object)
        Using cmd = Command(sql, args)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Using cmd = Command(sql, args)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function Command(sql As String, args() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, myCon)
        For i = 0 To args.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, args(i))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Only forms whose type name contains MessageBox are handled. The private msgbox_text field is
    ''' read when it exists, with the title as fallback, and setting DialogResult closes the modal
    ''' box with Answer.
    ''' </summary>
    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.GetType.Name.Contains("MessageBox") Then Continue For
            Dim txt = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Messages.Add(If(txt IsNot Nothing, CStr(txt.GetValue(f)), f.Text))
            f.DialogResult = Answer
        Next
    End Sub
End Module
