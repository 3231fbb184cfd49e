''' <summary>
''' Fetches folder and file sets from the Lorlevo daemon and writes them under
''' DATA\App\bin\Drakkards beside the executable, and also fetches a node list from the same daemon.
''' getDrakkards connects, sends request 61 and disconnects whether or not the connection succeeded.
''' It then parses the flat reply into folders and files, and IsInsideFolder keeps each write inside
''' the Drakkards directory. DeleteAllDrakkards empties that directory, and getNodeArray returns the
''' items of request 60 as they arrive.
''' </summary>
Public Class DrakkardManager

    Protected NodeNameArray As New ArrayList
    Protected MyUtils As New Utils
    Private LorlevoStrings As New Resources.ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)

    Public Function getDrakkards(ByVal drakkid As String)

        Dim Drakk As String
        Dim i As Integer
        Dim Daemonconnector As New LorlevoDaemonHelper
        Dim KeepData(-1) As String
        Dim KeepInt As Integer = 0
        Dim DrakkName As String

        If Daemonconnector.connexion Then
            Try
                ' Request failures are ignored here; with no reply at all the fetch fails below.
                Daemonconnector.requete(KeepData, 61, drakkid, MyUtils.ReadAccountStatus.status)
            Catch ex As Exception
            End Try
        End If

        Daemonconnector.deconnexion()

        ' A failed connection or an empty reply makes the result False, and a parsed reply makes
        ' it True.
        If KeepData.Length = 0 Then Return False

        KeepInt = 0
        i = 1
        DrakkName = ""

        Dim theGlobalDrakkPath As String = Application.StartupPath + "\DATA\App\bin\Drakkards\"

        ' Item 0 holds the folder count. Each folder then gives its name, its file count and that
        ' many name/content pairs. For {"1","A","2","f1","x","f2","y"}, i reads A at 1, the count
        ' 2 at 2, f1/x at 3–4 and f2/y at 5–6, ending at 7.
        For r As Integer = 0 To KeepData(0) - 1
            DrakkName = KeepData(i)
            Dim theDrakk As String = theGlobalDrakkPath + DrakkName
            Dim drakkInside As Boolean = IsInsideFolder(theGlobalDrakkPath, theDrakk)
            If drakkInside Then
                If System.IO.Directory.Exists(theDrakk) Then
                    ' Each listed folder is wiped and recreated, so its files start empty even
                    ' though they are opened for appending below.
                    System.IO.Directory.Delete(theDrakk, True)
                    System.IO.Directory.CreateDirectory(theDrakk)
                Else
                    System.IO.Directory.CreateDirectory(theDrakk)
                End If
            End If
            i += 1
            KeepInt = Val(KeepData(i))
            i += 1
            ' The index advances even when a folder or file is skipped as outside, so later
            ' entries stay aligned with the reply.
            For j As Integer = 0 To KeepInt - 1
                Dim theFile As String = KeepData(i)
                i += 1
                Drakk = KeepData(i)
                i += 1
                Dim FileName = theDrakk + "\" + theFile
                If drakkInside AndAlso IsInsideFolder(theDrakk, FileName) Then
                    Dim objWrite As New System.IO.StreamWriter(FileName, True)
                    objWrite.WriteLine(Drakk)
                    objWrite.Close()
                End If
            Next
        Next

        Return True

    End Function

    Private Function IsInsideFolder(ByVal baseFolder As String, ByVal candidate As String) As Boolean
        Dim fullBase As String = System.IO.Path.GetFullPath(baseFolder)
        ' The trailing separator stops a sibling such as ...\DrakkardsX from matching by prefix.
        ' The comparison ignores case and works on resolved paths, so names whose .. climbs out
        ' are rejected.
        If Not fullBase.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
            fullBase &= System.IO.Path.DirectorySeparatorChar
        End If
        Dim fullCandidate As String = System.IO.Path.GetFullPath(candidate)
        Return fullCandidate.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Sub DeleteAllDrakkards()
        Dim theGlobalDrakkPath As String = Application.StartupPath + "\DATA\App\bin\Drakkards\"
        If System.IO.Directory.Exists(theGlobalDrakkPath) Then
            System.IO.Directory.Delete(theGlobalDrakkPath, True)
            System.IO.Directory.CreateDirectory(theGlobalDrakkPath)
        End If
    End Sub

    Public Function getNodeArray() As ArrayList
        Dim NodeArray As New ArrayList
        Dim DaemonConnector As New LorlevoDaemonHelper
        Dim Keepdata(-1) As String
        ' Without a connection the list comes back empty.
        If DaemonConnector.connexion Then
            Try
                DaemonConnector.requete(Keepdata, 60)
                For i As Integer = 0 To Keepdata.Length - 1
                    NodeArray.Add(Keepdata(i))
                Next
            Catch ex As Exception
            End Try
        End If
        DaemonConnector.deconnexion()
        Return NodeArray
    End Function

End Class
