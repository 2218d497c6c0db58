Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a test database made from the shipped schema and seed, the tag a shell
''' would pass, and a UI thread of its own for each test.
''' </summary>
Module TestScreen

    Public Const ServerStr As String = "Server=127.0.0.1;Port=3307;User Id=aduser;Password=aduser;SslMode=None"
    Public Const ConnStr As String = ServerStr & ";Database=adusertest"

    ''' <summary>
    ''' Two more users beside the seeded ADMIN: BOB may view and print General Ledger, CAROL may
    ''' view and add in Administration.
    ''' </summary>
    Public Const TwoUsers As String =
        "insert into adusers(userid,username,userpwd,emailid,usertype,brancode,defaultmodule,iscancel) values" &
        "('BOB','Bob Brown','BOB','bob@example.com','O',1,'GL',0),('CAROL','Carol White','CAROL','carol@example.com','O',1,'AD',0);" &
        "insert into aduserauth(userid,menuid,alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,alowexport,alowemail,alowapprove,iscancel) values" &
        "('BOB','0200',1,0,0,0,1,0,0,0,0,0),('CAROL','0100',1,1,0,0,0,0,0,0,0,0);"

    ''' <summary>
    ''' Makes adusertest anew from db/schema.sql and db/seed.sql, then adds the test's own rows.
    ''' </summary>
    Public Sub ResetDb(Optional ByVal extraSql As String = "")
        Dim dbDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db")
        Dim mSql As String = "drop database if exists adusertest; create database adusertest; use adusertest; " &
            File.ReadAllText(Path.Combine(dbDir, "schema.sql")) & File.ReadAllText(Path.Combine(dbDir, "seed.sql")) & extraSql
        Assert.Equal("", DBFunctions.Exec_SQL("MYSQL", ServerStr, mSql))
    End Sub

    Public Function Rows(ByVal mQuery As String) As DataTable
        Return DBFunctions.GetData("MYSQL", ConnStr, mQuery)
    End Function

    Public Function Tag(Optional ByVal access As String = "11111", Optional ByVal connString As String = ConnStr) As String
        Return "<CTYPE>MYSQL</CTYPE><CSTR>" & connString & "</CSTR><CID>1</CID><BID>1</BID><UID>ADMIN</UID>" &
            "<MDES>User Profile</MDES><ACCESS>" & access & "</ACCESS>"
    End Function

    ''' <summary>
    ''' Opens the screen as the shell does, through MAINCLASS.CallObject.
    ''' </summary>
    Public Function OpenScreen(Optional ByVal access As String = "11111") As ADUserMang
        Assert.Equal("", New MAINCLASS().CallObject(Tag(access)))
        Return Application.OpenForms.OfType(Of ADUserMang)().Last()
    End Function

    ''' <summary>
    ''' The grid row of a menu on the screen.
    ''' </summary>
    Public Function MenuRow(ByVal frm As ADUserMang, ByVal menuId As String) As DataGridViewRow
        Return frm.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("menuid").Value = menuId)
    End Function

    Private expectingModal As Boolean = False

    ''' <summary>
    ''' Runs the test's body on a thread of its own, as a shell's UI thread, closes the windows it
    ''' left open and hands on what it raised. A modal window that no WhenModal waits for is
    ''' closed after a few seconds and fails the test.
    ''' </summary>
    Public Sub OnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim uiThread As New Thread(Sub()
                                       Using guard As New System.Windows.Forms.Timer With {.Interval = 3000}
                                           AddHandler guard.Tick, Sub()
                                                                      Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                                                      If modal Is Nothing OrElse expectingModal Then Return
                                                                      failure = New Exception("unexpected modal window: " & modal.Text)
                                                                      modal.Close()
                                                                  End Sub
                                           guard.Start()
                                           Try
                                               body()
                                           Catch ex As Exception
                                               If failure Is Nothing Then failure = ex
                                           End Try
                                       End Using
                                       For Each openForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           openForm.Dispose()
                                       Next
                                   End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        Assert.True(uiThread.Join(120000), "the screen did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Runs a click that opens a modal window and lets handle act on that window once it shows.
    ''' </summary>
    Public Sub WhenModal(ByVal handle As Action(Of Form), ByVal click As Action)
        Dim handled As Boolean = False
        expectingModal = True
        Using modalTimer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler modalTimer.Tick, Sub()
                                            Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                            If modal Is Nothing Then Return
                                            modalTimer.Stop()
                                            handled = True
                                            handle(modal)
                                        End Sub
            modalTimer.Start()
            Try
                click()
            Finally
                expectingModal = False
            End Try
        End Using
        Assert.True(handled, "no modal window opened")
    End Sub

End Module
