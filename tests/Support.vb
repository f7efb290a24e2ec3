Imports System.IO
Imports System.Linq
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared steps of the tests: a fresh copy of the shipped databases, a direct look into them, the
''' sign-in as a user makes it, and a watcher that answers the modal windows a job opens.
''' </summary>
Module Support
    Public Captions As New List(Of String)
    Public OnModal As Action(Of Form)
    Private WithEvents closer As Timer

    Function RepoFile(ByVal rel As String) As String
        Dim d As New DirectoryInfo(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location))
        Do Until File.Exists(Path.Combine(d.FullName, "src", "TelteNia.sql"))
            d = d.Parent
        Loop
        Return Path.Combine(d.FullName, rel)
    End Function

    ''' <summary>Makes both databases from the shipped scripts in a new folder and points |DataDirectory| at it.</summary>
    Function FreshDatabase() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "teltenia-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Execute(Path.Combine(dir, "TelteNia.db"), File.ReadAllText(RepoFile("src/TelteNia.sql")))
        Execute(Path.Combine(dir, "CyberCafe.db"), File.ReadAllText(RepoFile("stubs/CyberCafe.sql")))
        AppDomain.CurrentDomain.SetData("DataDirectory", dir)
        Return dir
    End Function

    Sub Execute(ByVal db As String, ByVal sql As String)
        Using c As New SqliteConnection("Data Source=" & db)
            c.Open()
            Using cmd As SqliteCommand = c.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Runs SQL on the program's database of the current test.</summary>
    Sub Exec(ByVal sql As String)
        Execute(Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "TelteNia.db"), sql)
    End Sub

    Function Query(ByVal sql As String, Optional ByVal db As String = "TelteNia.db") As DataTable
        Dim t As New DataTable
        Using c As New SqliteConnection("Data Source=" & Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), db))
            c.Open()
            Using a As New SqliteDataAdapter(sql, c)
                a.Fill(t)
            End Using
        End Using
        Return t
    End Function

    ''' <summary>From now on every modal window is handed to OnModal, or has its caption noted and is closed.</summary>
    Sub WatchModals()
        Captions.Clear()
        OnModal = Nothing
        If closer Is Nothing Then
            closer = New Timer With {.Interval = 40}
            closer.Start()
        End If
    End Sub

    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible Then
                Captions.Add(f.Text)
                Try
                    If OnModal IsNot Nothing Then OnModal(f) Else f.Close()
                Catch ex As Exception
                    Captions.Add(ex.Message)
                    f.Close()
                End Try
            End If
        Next
    End Sub

    ''' <summary>Closes what an earlier test left open and signs in on a fresh database, as frmLoading does.</summary>
    Function SignIn(Optional ByVal user As String = "admin", Optional ByVal password As String = "admin") As frmLoading
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        FreshDatabase()
        WatchModals()
        Dim login As frmLoading = Global.TelteNia.My.MyProject.Forms.frmLoading
        login.Show()
        login.txtUserID.Text = user
        login.txtPassword.Text = password
        login.cmdLogin.PerformClick()
        Return login
    End Function
End Module
