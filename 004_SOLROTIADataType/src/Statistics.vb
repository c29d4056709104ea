Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

''' statistics.solrotia
''' *********************************************************************
''' Class	    : 	Statistics
''' Purpose	    : 	usage statistics of tasks and configurations
''' *********************************************************************
Public Class Statistics
   
    ''' <summary>
    ''' to store statistics from the user pc
    ''' </summary>
    <Serializable()> _
    Public Structure Statistic
        Dim UserId As String                'Get value from Register by function GetRegistrationUserID in globalmodule
        Dim UserName As String              'Get value from Register by function GetRegistrationUserID in globalmodule
        Dim UserEmail As String             'Get value from Register by function GetRegistrationUserID in globalmodule
        Dim InstallTime As String
        Dim Details As List(Of Detail)
    End Structure

    ''' <summary>
    ''' to store statics information from user pc
    ''' </summary>
    <Serializable()> _
    Public Structure Detail
        Dim Time As DateTime                'current time
        Dim Type As String                  'Store Task/Configuration type value into this variable
        Dim Count As Integer                'number of same type task/configuration ececute in
        Dim SourceID As String              'Store Device/Configuration ProductID into this variable
        Dim TargetID As String              'Store Device/Configuration ProductID into this variable
    End Structure

    ''' <summary>
    ''' store backup details with time
    ''' </summary>
    <Serializable()> _
   Public Structure BackupDetails
        Dim BackupTime As DateTime          'time when backup exute
        Dim BackupType As CopyType          'what type of backup
    End Structure

    ''' <summary>
    ''' only lets the statistics types be read back from the file
    ''' </summary>
    Private Class StatisticsBinder
        Inherits SerializationBinder

        ''' <summary>
        ''' Restricts deserialization to the statistics types. Any other type named in the file
        ''' throws SerializationException, so a read fails instead of building an unexpected object.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim found As Type = Type.GetType(String.Format("{0}, {1}", typeName, assemblyName))
            ' Both the list and array forms of Detail are accepted, since a serialized List(Of
            ' Detail) carries its internal Detail array.
            If found Is GetType(Statistic) OrElse found Is GetType(Detail) OrElse found Is GetType(List(Of Detail)) OrElse found Is GetType(Detail()) Then
                Return found
            End If
            Throw New SerializationException("Unexpected type in statistics file: " & typeName)
        End Function
    End Class

    ''' <summary>
    ''' Create statics.solrotia file if not 
    ''' </summary>
    Public Sub Create()

        ' Existing statistics are never overwritten. An empty file is only written when none
        ' exists.
        If File.Exists(StatsticsFile) Then Exit Sub

        Dim Statistic As New Statistic
        Dim listDetail As New List(Of Detail)
        ' Details starts as an empty list rather than Nothing, so the Count loop in AddTask and
        ' AddConfiguration can run on a fresh file.
        Statistic.Details = listDetail

        Save(Statistic)

        'make file hidden into solrotia folder
        Try
            ' The hidden flag is set after the first save. A failure here is only logged, and the
            ' file stays usable.
            Dim attr As FileAttributes = File.GetAttributes(StatsticsFile)
            File.SetAttributes(StatsticsFile, attr Or FileAttributes.Hidden)
        Catch ex As Exception
            WriteToLog(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Add Userinfo into statistics
    ''' </summary>
    ''' <remarks>This sub used User Info from solrotia 5.0</remarks>
    Public Sub AddUserInfo()

        ' Without a file there is nothing to attach user details to, and no file is created here.
        If Not File.Exists(StatsticsFile) Then Exit Sub

        Dim Formatter As New BinaryFormatter
        Formatter.Binder = New StatisticsBinder
        Dim Stream As New FileStream(StatsticsFile, FileMode.Open, FileAccess.ReadWrite)
        Dim statinfo As New Statistic
        Try
            statinfo = CType(Formatter.Deserialize(Stream), Statistic)
        Finally
            Stream.Close()
        End Try

        ' Registration lookup errors are ignored. Fields already read keep their new values, and
        ' the rest are saved as they were.
        Try
            statinfo.UserId = GetRegistrationUserID("UserID")
            statinfo.UserName = GetRegistrationUserID("Name")
            statinfo.UserEmail = GetRegistrationUserID("Email")
        Catch ex As Exception

        End Try


        Save(statinfo)

    End Sub

    ''' <summary>
    ''' save task information into statis.solrotia when task execute for any time 
    ''' </summary>
    ''' <param name="Task"></param>

    Public Function AddTask(ByVal Task As DataTypes.EzBackupTask) As ReturnCodes

        Dim Formatter As New BinaryFormatter
        Formatter.Binder = New StatisticsBinder
        Dim detail As New Detail
        Dim Statistic As New Statistic

        detail.Type = Task.BackupType.ToString   'backup type
        detail.SourceID = Task.Source.ProductID  'source product id
        detail.TargetID = Task.Target.ProductID  'target id
        detail.Count = 1                         'count is 1 means 1 times execute
        detail.Time = Now()

        If Not File.Exists(StatsticsFile) Then   'is file not
            Create()                   'create file to save information 
        End If

        Dim Info As New FileInfo(StatsticsFile)   'get info
        Dim filesize As Long = Info.Length
       
        ' 104857600 bytes is 100 * 1024 * 1024, i.e. 100 MB. For a larger file no entry is added,
        ' and the function ends without an explicit return, giving the default ReturnCodes value.
        If filesize <= 104857600 Then 'if file not more than 100 MB then add new information
            Try
                'open stream
                Dim Stream As New FileStream(StatsticsFile, FileMode.Open, FileAccess.ReadWrite)
                Try
                    Statistic = CType(Formatter.Deserialize(Stream), Statistic)
                Finally
                    'close stream
                    Stream.Close()
                End Try

                ' Entries are keyed by Type, SourceID and TargetID together. At most one matching
                ' entry is updated, then the loop exits.
                For i As Integer = 1 To Statistic.Details.Count
                    'compare with same type task
                    If Statistic.Details(i - 1).Type = detail.Type Then
                      
                        'compare with same source id
                        If Statistic.Details(i - 1).SourceID = detail.SourceID Then
                          
                            'compare with same target id
                            If Statistic.Details(i - 1).TargetID = detail.TargetID Then
                                
                                'matched then update count and not go further 
                                Dim details As New Detail
                                ' Detail is a structure, so the list hands back a copy. The count
                                ' has to be raised on the copy and the copy put back.
                                details = Statistic.Details(i - 1)

                                ' The copy keeps the Time of the earlier entry, so Time records
                                ' when the key was first counted, not the latest run.
                                details.Count = details.Count + 1

                                'remove old same detail and add new detail with changed counter but not add new value
                                Statistic.Details.Remove(Statistic.Details(i - 1))
                                ' The updated entry is removed and appended, so the most recently
                                ' counted key moves to the end. For example, [A(3), B(1)] plus
                                ' another A gives [B(1), A(4)].
                                detail = details
                                Exit For
                            End If
                        End If
                    End If
                Next

                'add the new detail into statistics
                Statistic.Details.Add(detail)
                Return Save(Statistic)
            Catch ex As Exception
                ' Any read or deserialization failure, including a type rejected by the binder,
                ' leaves the file unchanged and returns FAILURE.
                Return ReturnCodes.FAILURE
            End Try
        End If

    End Function

    ''' <summary>
    ''' Save Configuration to statistic file to analyze that most used configuration in user machine but not store path
    ''' </summary>
    ''' <param name="Configuration"></param>
    Public Function AddConfiguration(ByVal Configuration As ConfigurationSetting.EzConfiguration) As ReturnCodes

        Dim Formatter As New BinaryFormatter
        Formatter.Binder = New StatisticsBinder
        Dim detail As New Detail
        Dim Statistic As New Statistic

        ' The Configuration( ) prefix keeps configuration entries apart from task entries that
        ' have the same source and target.
        detail.Type = String.Format("Configuration({0})", Configuration.BackupMode.ToString) 'backup type 
        ' Configurations are keyed by drive model number, not by path.
        detail.SourceID = Configuration.SourceDrive.ModelNumber                   'source product id
        detail.TargetID = Configuration.BackupDrive.ModelNumber                     'target id
        detail.Time = Now()
        detail.Count = 1

        If Not File.Exists(StatsticsFile) Then
            Create()
        End If

        Dim Info As New FileInfo(StatsticsFile)
        Dim filesize As Long = Info.Length

        If filesize <= 104857600 Then
            Try
                Dim Stream As New FileStream(StatsticsFile, FileMode.Open, FileAccess.ReadWrite)
                Try
                    Statistic = CType(Formatter.Deserialize(Stream), Statistic)
                Finally
                    Stream.Close()
                End Try

                For i As Integer = 1 To Statistic.Details.Count
                    If Statistic.Details(i - 1).Type = detail.Type Then
                        If Statistic.Details(i - 1).SourceID = detail.SourceID Then
                            If Statistic.Details(i - 1).TargetID = detail.TargetID Then
                                Dim details As New Detail
                                details = Statistic.Details(i - 1)

                                details.Count = details.Count + 1

                                Statistic.Details.Remove(Statistic.Details(i - 1))
                                detail = details
                                Exit For
                            End If
                        End If
                    End If
                Next

                Statistic.Details.Add(detail)
                Return Save(Statistic)
            Catch ex As Exception
                Return ReturnCodes.FAILURE
            End Try
        End If

    End Function


    ''' <summary>
    ''' Save Statistics details into solrotia By Binary data Formatter
    ''' </summary>
    ''' <param name="Statistic"></param>
    Public Function Save(ByVal Statistic As Statistic) As ReturnCodes
        ' No binder is set here because a binder only applies when reading.
        Dim Formatter As New BinaryFormatter
        Try
            'Delete file if exist  
            If File.Exists(StatsticsFile) Then File.Delete(StatsticsFile)
            'create new file and save into file
            Dim FileStream As New FileStream(StatsticsFile, FileMode.Create, FileAccess.Write)
            Formatter.Serialize(FileStream, Statistic)
            FileStream.Close()
            Return ReturnCodes.SUCCESS
        Catch ex As Exception
            Return ReturnCodes.FAILURE
        End Try
    End Function

End Class
