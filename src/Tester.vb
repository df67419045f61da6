Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Threading

Friend Class Tester

    ' Attributes
    Public Instance As Integer
    Public ConnectString As String
    Public WaitInterval As Integer
    Public CommandFile As String
    Public LogFile As String

    ' Work handling
    Public Worker As Thread

    ' Content of the command file
    Private CommandFileContent() As String
    ' Length of command "queue"
    Private CommandFileLen As Integer
    ' Current command being executed
    Private CurrentCommand As Integer
    ' Singleton access to log file - positive results in no more locked exceptions
    Private Shared myMutex As Mutex = New Mutex()

    Public DBconnection As TextBox
    Public RunningInstances As TextBox
    Public DoneCommands As TextBox
    Private AnyLogged As Boolean = False

    Public Sub StartTester()

        Dim DBcmd As SqlCommand
        Dim DBcnx As SqlConnection
        Dim Duration As TimeSpan
        Dim StartTime As DateTime

        Try
            ' The first client clears the log file, so the log holds the header once and every row of the run
            If Instance = 0 Then
                ClearLog()
            End If

            ' Increment running instances count
            myMutex.WaitOne()
            ' The window's thread, which also paints the box, runs each read, add and write of this
            ' counter whole, so instances never interleave them.
            RunningInstances.BeginInvoke(New MethodInvoker(Sub() RunningInstances.Text = Convert.ToString(Convert.ToInt32(RunningInstances.Text) + 1)))
            System.Windows.Forms.Application.DoEvents()
            myMutex.ReleaseMutex()

            ' Load script file
            LoadCommandFile()

            CurrentCommand = 0

            ' Connect to database
            DBcnx = New SqlConnection(ConnectString)
            ' Allocate one commands to hold this connection for the entire duration.
            DBcmd = DBcnx.CreateCommand
            DBcmd.CommandType = CommandType.Text
            ' Open the connection
            DBcnx.Open()
            ' Opening and closing at once tests the connection string before any command runs; a
            ' failure goes to the Catch before DBconnection shows True.
            DBcnx.Close()

            ' The status boxes are written on the window's thread, which also paints them.
            DBconnection.BeginInvoke(New MethodInvoker(Sub() DBconnection.Text = "True"))

            ' Go!
            While CurrentCommand < CommandFileLen
                DBcmd.CommandText = CommandFileContent(CurrentCommand)

                DBcnx.Open()
                ' StartTime is taken after Open, so connection setup is not part of the measured
                ' duration.
                StartTime = System.DateTime.Now
                DBcmd.ExecuteNonQuery()
                Duration = System.DateTime.Now.Subtract(StartTime)
                DBcnx.Close()

                ' Log the elapsed time
                myMutex.WaitOne()
                ' Command numbers start at 1: instance 3 with CurrentCommand 4 logs "…,3,5,<ms>".
                Log(System.DateTime.Now.ToString() & "," & CStr(Instance) & "," & CStr(CurrentCommand + 1) & "," & CStr(Duration.TotalMilliseconds))
                DoneCommands.BeginInvoke(New MethodInvoker(Sub() DoneCommands.Text = Convert.ToString(Convert.ToInt32(DoneCommands.Text) + 1)))
                System.Windows.Forms.Application.DoEvents()
                myMutex.ReleaseMutex()

                CurrentCommand = CurrentCommand + 1
                ' There is no sleep after the last command, so the instance ends as soon as it has
                ' run.
                If CurrentCommand < CommandFileLen Then
                    ' Respect WaitInterval
                    Thread.Sleep(WaitInterval)
                End If
            End While
        Catch ex As Exception
            ' This is an exact, case-sensitive match; only the message "access denied" suppresses
            ' the box.
            If String.Compare(ex.Message, "access denied") <> 0 Then
                ' we know the database can be configured not to allow concurrency time testing
                MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
            ' A command that failed skipped the Close in the loop
            If IsNothing(DBcnx) = False Then
                DBcnx.Close()
            End If
            ' Decrement running instances count, on the window's thread like the increment
            RunningInstances.BeginInvoke(New MethodInvoker(Sub() RunningInstances.Text = Convert.ToString(Convert.ToInt32(RunningInstances.Text) - 1)))
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' A script with no commands gives ReDim (-1), an empty array, so the command loop runs zero
    ''' times.
    ''' </summary>
    Private Sub LoadCommandFile()

        ' Scan the file a first time to collect statistics
        CommandFileLen = ScanCommandFile(CommandFile, False)

        ' Allocate some memory
        ReDim CommandFileContent(CommandFileLen - 1)

        ' Scan the file to load the comands in memory
        ScanCommandFile(CommandFile, True)
    End Sub

    ''' <summary>
    ''' Called twice: the first pass with Read False only counts non-comment, non-blank lines, and
    ''' the second fills the array sized by that count, so the file must not change in between.
    ''' </summary>
    Private Function ScanCommandFile(ByVal Filename As String, ByVal Read As Boolean) As Integer

        Dim read_len As Integer
        Dim data As StreamReader
        Dim line As String

        ' returns the number of sql commands from the command file

        read_len = 0
        data = File.OpenText(Filename)
        line = data.ReadLine()
        While IsNothing(line) = False
            ' a line starting with "--" is a comment; a blank line holds no command
            If line.StartsWith("--") = False And line.Trim().Length > 0 Then
                If Read = True Then
                    CommandFileContent(read_len) = line
                End If
                read_len = read_len + 1
            End If
            line = data.ReadLine()
        End While
        data.Close()
        Return read_len
    End Function

    Private Sub ClearLog()
        Try
            ' CreateText truncates any existing log before the header line is written.
            Dim sw As StreamWriter = File.CreateText(LogFile)
            ' store column headers to the log file
            sw.WriteLine("{0}", "DateTime" + "," + "Instance" + "," + "Command" + "," + "Duration")
            ' updates the log file
            sw.Flush()
            ' closes the file
            sw.Close()
        Catch
            ' just skip this step
        End Try
    End Sub

    Private Sub Log(ByVal LogMessage As String)
        Try
            Dim sw As StreamWriter = File.AppendText(LogFile)
            sw.WriteLine("{0}", LogMessage)
            ' updates the log file
            sw.Flush()
            ' closes the file
            sw.Close()
        Catch
            ' just skip this step - as other thread is locking access to the log file
        End Try
    End Sub

End Class
