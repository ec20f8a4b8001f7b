Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

<Serializable()>
Public Class FavoritesManager

    Private _favoritesLinkList As New LinkedList(Of LinkNode)
    <NonSerialized()> Dim _mySLO As SerializedObjectSaver

    ''' <summary>
    ''' One formatter, shared by Serialize and Deserialize, whose binder limits which types a
    ''' favorites file may contain.
    ''' </summary>
    Shared _BFormatter As New BinaryFormatter With {.Binder = New FavoritesBinder}

    ''' <summary>
    ''' The favorites file comes back from the server: it may name only the types that a favorites
    ''' list is made of (the list, its nodes, a disabled node's grey text colour), so no other
    ''' object can be built from it.
    ''' </summary>
    Private Class FavoritesBinder
        Inherits System.Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' Only these five types are accepted. Any other type in the stream makes deserialization
        ''' stop with an exception.
        ''' </summary>
        Private Shared ReadOnly _allowedTypes() As Type = {GetType(FavoritesManager), GetType(LinkedList(Of LinkNode)), GetType(LinkNode), GetType(OwnerDrawPropertyBag), GetType(Color)}
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' A name that does not resolve gives Nothing. Nothing is not in the list either, so it
            ' is rejected the same way as a foreign type.
            Dim t As Type = Type.GetType(typeName & ", " & assemblyName)
            If Array.IndexOf(_allowedTypes, t) < 0 Then Throw New System.Runtime.Serialization.SerializationException("Type not allowed in a favorites file: " & typeName)
            Return t
        End Function
    End Class

    Shared ReadOnly _SaveName As String = "FavoritesManager"

    ''' <summary>
    ''' The one instance the application uses. LoadFavorites replaces it, and Serialize always
    ''' writes this instance, not the one it was called on.
    ''' </summary>
    Private Shared _globalFavoritesManager As New FavoritesManager

    ''' <summary>
    ''' Builds a key from the two trimmed fields, e.g. "Sales " and " 42" give "Sales-42". If
    ''' reading the fields throws, it returns an empty string.
    ''' </summary>
    Private Function GetLinkNodeID(ln As LinkNode) As String
        Dim _id As String = String.Empty
        Try
            _id = Trim(ln.ModuleOrTaskName) & "-" & Trim(ln.MasterFileID)
        Catch ex As Exception

        End Try
        Return _id
    End Function

    ''' <summary>
    ''' Restores favorites from the server copy. It writes the stored bytes to the local .fav file,
    ''' deserializes that file, deletes it, then rebuilds the global list from matching tree nodes.
    ''' </summary>
    Public Sub LoadFavorites()
        _mySLO = New SerializedObjectSaver(EntryPoint._MySocketProxy)
        ' The byte count passed here is the FAVMANLENGTH value that SaveFavorites records.
        Dim strFavListBuffer As String = _mySLO.RetrieveSerializedObject("FAVMAN", CInt(SettingsFavoritesManagerSavedBytesCount))
        ' An empty or missing buffer leaves the current global list untouched.
        If String.IsNullOrEmpty(strFavListBuffer) = False Then
            Dim FavDir As String = TELTANORPathDataIXSARIXUser & "\Data\"
            Dim fileName As String = FavDir & "FavoritesManager.fav"
            Dim fs As FileStream
            Try
                ' FileMode.Create truncates any leftover file. If the file cannot be opened, the
                ' method returns and the global list stays as it was.
                fs = New FileStream(fileName, FileMode.Create)
            Catch ex As Exception
                Exit Sub
            End Try
            ' Each character becomes one byte, mirroring ByteArrayToString in SaveFavorites.
            Dim byData() As Byte = strFavListBuffer.Select(Function(ch) CByte(Asc(ch))).ToArray()
            Try
                fs.Write(byData, 0, byData.Length)
            Catch ex As Exception

            End Try
            Try
                System.IO.File.Decrypt(fileName)
            Catch ex As Exception

            Finally
                ' The stream must be closed here, before Deserialize opens the same path.
                fs.Close()

            End Try
            ' Deserialize reads SerializationFolder & "FavoritesManager.fav", which is the file
            ' just written. It returns Nothing on any read or type failure.
            Dim favManFromFile As FavoritesManager = Deserialize()
            Try
                File.Delete(fileName)
            Catch ex As Exception
            End Try

            ' The global list is reset before being refilled. A failed deserialize therefore ends
            ' with an empty favorites list, not the previous one.
            _globalFavoritesManager = New FavoritesManager
            If favManFromFile IsNot Nothing Then
                If favManFromFile.FavoritesLinkList.Count > 0 Then
                    For Each ln As LinkNode In favManFromFile.FavoritesLinkList
                        ' Stored nodes are not kept. Each one is matched by its Tag to the live
                        ' node in treeAP, and tags with no match are dropped. Order is preserved,
                        ' and AddLinkNode skips duplicates.
                        Dim lnToAdd As LinkNode = TryCast(EntryPoint._mainForm.getNodeFromTag(EntryPoint._mainForm.treeAP, CStr(ln.Tag)), LinkNode)
                        If lnToAdd IsNot Nothing Then
                            _globalFavoritesManager.AddLinkNode(lnToAdd)
                        End If
                    Next ln

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Round-trips through the local file. It serializes, reads the bytes back as a string, deletes
    ''' the file, sends the string to the server under "FAVMAN", and stores the byte length as a
    ''' setting for LoadFavorites.
    ''' </summary>
    Public Sub SaveFavorites()
        Try

            Serialize()
            Dim fs As FileStream
            Dim fileBytes() As Byte
            Dim sfavString As String = Nothing
            Dim filePath As String = String.Concat(TELTANORPathDataIXSARIXUser & "\Data\", "FavoritesManager.fav")
            Try
                ' If Serialize could not create the file, nothing is sent and the settings are not
                ' updated.
                fs = New FileStream(filePath, FileMode.Open, FileAccess.Read)
            Catch ex As Exception
                Exit Sub
            End Try


            ' ReDim takes an upper bound, so Length - 1 gives exactly Length bytes. A zero-length
            ' file gives an empty array.
            ReDim fileBytes(CInt(fs.Length - 1))
            fs.Read(fileBytes, 0, CInt(fs.Length))
            sfavString = ByteArrayToString(fileBytes)
            Try
                fs.Close()
                File.Delete(filePath)
            Catch ex As Exception
            End Try
            Dim sLO As New SerializedObjectSaver(EntryPoint._MySocketProxy)
            ' The settings update below is queued and then committed by UpdateSettings. The length
            ' therefore reaches the server after the data.
            sLO.SaveSerializedObject("FAVMAN", sfavString)
            If fileBytes IsNot Nothing Then
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "FAVMANLENGTH", fileBytes.Length.ToString, "No of bytes in the serialized file", False)

            End If
            QSSXDSProxy.UpdateSettings()

        Catch ex As Exception
            Trace.TraceError("SaveFavorites failed: " & ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' The constructor is private, so instances come only from this class or from deserialization.
    ''' </summary>
    Private Sub New()

    End Sub

    Public ReadOnly Property FavoritesCount As Integer
        Get
            Return FavoritesLinkList.Count
        End Get
    End Property

    Public Property FavoritesLinkList As LinkedList(Of LinkNode)
        Get
            Return _favoritesLinkList
        End Get
        Private Set(ByVal Value As LinkedList(Of LinkNode))
            _favoritesLinkList = Value
        End Set
    End Property

    Public Shared ReadOnly Property GlobalFavoritesManager As FavoritesManager
        Get
            Return _globalFavoritesManager
        End Get
    End Property

    ''' <summary>
    ''' Contains compares with Equals. Adding a node already present returns False and leaves the
    ''' order unchanged.
    ''' </summary>
    Public Function AddLinkNode(ln As LinkNode) As Boolean
        Dim ok As Boolean = False
        Try
            With FavoritesLinkList
                If Not .Contains(ln) Then
                    .AddLast(ln)
                    ok = True
                End If
            End With
        Catch ex As Exception

        End Try
        Return ok
    End Function
#Region "Basic LinkList Ops"
    Public Function RemoveLinkNode(ln As LinkNode) As Boolean
        Dim ok As Boolean = False
        Try
            With FavoritesLinkList
                If .Contains(ln) Then
                    .Remove(ln)
                    ok = True
                End If
            End With
        Catch ex As Exception

        End Try
        Return ok
    End Function


    ''' <summary>
    ''' A node already at the top is removed and re-added, and the call still returns True.
    ''' </summary>
    Public Function MoveLinkNodeToTop(ln As LinkNode) As Boolean
        Dim ok As Boolean = False
        Try
            With FavoritesLinkList
                If .Contains(ln) Then
                    .Remove(ln)
                    .AddFirst(ln)
                    ok = True
                End If
            End With
        Catch ex As Exception

        End Try
        Return ok
    End Function


    Public Function MoveLinkNodeToBottom(ln As LinkNode) As Boolean
        Dim ok As Boolean = False
        Try
            With FavoritesLinkList
                If .Contains(ln) Then
                    .Remove(ln)
                    .AddLast(ln)
                    ok = True
                End If
            End With
        Catch ex As Exception

        End Try
        Return ok
    End Function

    ''' <summary>
    ''' Find returns Nothing when ln is absent. Reading Previous then throws, the exception is
    ''' caught, and the result is False. Example: A,B,C with C moved up gives prior B; removing C
    ''' and adding it before B gives A,C,B. The first node has no Previous, so it returns False.
    ''' </summary>
    Public Function MoveLinkNodeUp(ln As LinkNode) As Boolean
        Dim ok As Boolean = False
        Try
            With FavoritesLinkList
                Dim lnPrior As LinkedListNode(Of LinkNode) = .Find(ln).Previous
                If lnPrior IsNot Nothing Then
                    .Remove(ln)
                    .AddBefore(lnPrior, ln)
                    ok = True
                End If
            End With
        Catch ex As Exception

        End Try
        Return ok
    End Function


    ''' <summary>
    ''' Mirror of MoveLinkNodeUp. Example: A,B,C with A moved down gives next B; removing A and
    ''' adding it after B gives B,A,C.
    ''' </summary>
    Public Function MoveLinkNodeDown(ln As LinkNode) As Boolean
        Dim ok As Boolean = False
        Try
            With FavoritesLinkList
                Dim lnNext As LinkedListNode(Of LinkNode) = .Find(ln).Next
                If lnNext IsNot Nothing Then
                    .Remove(ln)
                    .AddAfter(lnNext, ln)
                    ok = True
                End If
            End With
        Catch ex As Exception

        End Try
        Return ok
    End Function


    ''' <summary>
    ''' Returns True on success. If Clear throws, control falls out of the With block and the
    ''' default False is returned.
    ''' </summary>
    Public Function ClearAll() As Boolean
        With FavoritesLinkList
            Try
                .Clear()
                Return True
            Catch ex As Exception

            End Try
        End With
    End Function

#End Region

#Region "Serialization"
    Public Shared ReadOnly Property SerializationFolder As String
        Get
            Return TELTANORPathDataIXSARIXUser & "\Data\"
        End Get
    End Property

    ''' <summary>
    ''' Overwrites the .fav file with the global instance. The Finally block closes the stream and
    ''' applies file encryption even when serialization failed and False is returned. An encryption
    ''' failure is only logged.
    ''' </summary>
    Public Shared Function Serialize() As Boolean
        Dim sFile As String = Nothing
        Dim outFile As FileStream = Nothing
        Try
            sFile = SerializationFolder & _SaveName & ".fav"
            outFile = File.Create(sFile)
        Catch ex As Exception
            Return False
        End Try
        Try
            _BFormatter.Serialize(outFile, _globalFavoritesManager)
        Catch ex As Exception
            Return False
        Finally
            outFile.Close()
            Try
                System.IO.File.Encrypt(sFile)
            Catch ex As Exception
                Trace.TraceError("Encrypt of favorites file failed: " & ex.ToString())
            End Try
        End Try

        Return True

    End Function
    ''' <summary>
    ''' The results differ by case. A missing file gives Nothing, a file that cannot be opened gives
    ''' a new empty manager, and a stream the binder rejects or that fails to parse gives Nothing
    ''' after logging.
    ''' </summary>
    Public Shared Function Deserialize() As FavoritesManager
        Dim sFile As String = SerializationFolder & _SaveName & ".fav"
        Dim inFile As FileStream = Nothing
        Dim fm As FavoritesManager = Nothing
        If File.Exists(sFile) Then
            Try
                inFile = New FileStream(sFile, FileMode.Open)
            Catch ex As Exception
                Return New FavoritesManager
            End Try

            Try
                fm = CType(_BFormatter.Deserialize(inFile), FavoritesManager)
            Catch ex As Exception
                Trace.TraceError("Deserialize of favorites file failed: " & ex.ToString())
                fm = Nothing
            Finally
                inFile.Close()
            End Try
        Else
            fm = Nothing
        End If
        Return fm
    End Function

#End Region

End Class
