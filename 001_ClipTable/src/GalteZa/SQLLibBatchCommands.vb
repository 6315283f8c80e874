Namespace GalteZa
Public Class SQLLibBatchCommands
 
    ''' <summary>
    ''' Must be set before ExecuteBatchCommands, which uses it both to run the SQL and to report
    ''' errors.
    ''' </summary>
    Property SqlLib As SqlLib


    Public Enum EnumBatchStatementType As Integer
        BatchStatementCommand = 1
        BatchStatementDataTable = 2
    End Enum

    Public Enum EnumBatchExecutionStatus As Integer
        BatchExecutionStatusNew = 0
        BatchExecutionStatusRunning = 1
        BatchExecutionStatusSuccess = 2
        BatchExecutionStatusFail = 3
    End Enum


    Public Structure BatchCommand

        Public BatchStatementType As EnumBatchStatementType
        Public BatchExecutionStatus As EnumBatchExecutionStatus
        Public SQLText As String
        ''' <summary>
        ''' Nothing makes this a top-level node; otherwise it names the key of the statement it
        ''' hangs under.
        ''' </summary>
        Public dependsOnDictionaryKey As String
        Public DTResult As DataTable
        Public RowsAffected As Long
        ''' <summary>
        ''' During a run this holds the index into the SQL array, or -1 when the statement is not
        ''' pending.
        ''' </summary>
        Public ExecIndex As Object  '(Tpically integer)
        Public BatchDatabase As String  '*added for contingent future support* NOT IMPLEMENTED *
    End Structure


    '******************************************************************************************************************

    Property BatchStatements As New Dictionary(Of String, BatchCommand)

    Property BatchCommandTreeNode As TreeNode

    '******************************************************************************************************************
    Friend Function BatchCommandDepValidator() As Boolean

        Return True
    End Function


    '******************************************************************************************************************
    Private Function convertBatchStatementsToHierarchyTree(BaseTN As TreeNode, batchStatements As Dictionary(Of String, BatchCommand), Optional ByVal level As Integer = 0, Optional ByVal addSpecificKey As String = "") As TreeNode
        'Have a child leaf order by level

        'this is recursive. continues as long as nodes added # deps in dictionary..

        'First time through level zero, start with dictionary key zero, during the second pass
        'we will ensure that there is only one node with the key afterwards.. 

        '-can have parent defined before kid or kid before parent be in keys
        'waiting for a parent has to result in kid being added
        'and the parent has to have itself added by the end, if it has no deps.


        Dim node As SQLLibBatchCommands.BatchCommand
        Dim LastKeyDependencies As TreeNode() = {}
        Dim parentKey As String = ""

        Dim newTN As New TreeNode
        Try
            For Each stmt In batchStatements

                node = stmt.Value

                'setup variables for processing
                parentKey = node.dependsOnDictionaryKey

                ' make sure not recursively requeting a subkey that was asked for earlier.
                If addSpecificKey = "" Then
                    ' get a level zero entry, not specifically requested one.

                    If BaseTN.Nodes.Find(stmt.Key, True).Count = 0 Then
                        'WE WANT ALL KEYS ONCE IN NO MATTER WHAT
                        'either add this one at level 0 (in this process)
                        'if its dependent on multiple subkeys,

                        If parentKey Is Nothing Then
                            'add if unique and no parents (highest level parent)
                            BaseTN.Nodes.Add(stmt.Key, stmt.Key)

                        Else

                            'recurse into parent tree


                                LastKeyDependencies = BaseTN.Nodes.Find(parentKey, True)
                            ' Find searches all descendants by node name; only the first match is
                            ' used as the parent.
                            If LastKeyDependencies.Count > 0 Then

                                'Found parent, It cannot be null at this point, but it cant be in the list


                                LastKeyDependencies(0).Nodes.Add(stmt.Key, stmt.Key)

                            Else

                                'recurse into the parent if its not in the list..
                                level = level + 1

                                ' The parent is not placed yet, so recurse asking only for that
                                ' key. That call places it and its ancestors, then returns.
                                addSpecificKey = node.dependsOnDictionaryKey

                                ' The return value is ignored because nodes are added to the
                                ' shared BaseTN in place.
                                convertBatchStatementsToHierarchyTree(BaseTN, batchStatements, level, addSpecificKey)

                                ' Cleared so this loop goes back to placing every key.
                                addSpecificKey = ""

                                LastKeyDependencies = BaseTN.Nodes.Find(parentKey, True)
                                If LastKeyDependencies.Count > 0 Then

                                    ' after adding children for a given parent add node
                                    newTN = LastKeyDependencies(0)
                                    newTN.Nodes.Add(stmt.Key, stmt.Key)

                                Else

                                    'recursion didnt work
                                    '!!!!!!!!!!!!!!!CYCLIC OR IMPOSSIBLE LINK!!!!!!!!!!!!!!!!!
                                    Throw New Exception("Could not find Parent key: " & parentKey)
                                End If

                            End If

                        End If

                    Else
                        '!!!!!!! IGNORE as it has already been added ONCE by this level call!!!!!!

                    End If
                ElseIf stmt.Key = addSpecificKey Then
                    'Deals with only allowing up to ONE instance of a dictionary key..

                    parentKey = node.dependsOnDictionaryKey
                    If parentKey Is Nothing Then
                        'add if unique or no parents 
                        BaseTN.Nodes.Add(stmt.Key, stmt.Key)
                        addSpecificKey = ""
                        ' The requested key is placed, so leave the loop and return to the caller.
                        Exit Try
                    End If
                    LastKeyDependencies = BaseTN.Nodes.Find(parentKey, True)

                    If LastKeyDependencies.Count > 0 Then

                        'found parent..
                        newTN = LastKeyDependencies(0)
                        newTN.Nodes.Add(stmt.Key, stmt.Key)
                        addSpecificKey = ""
                        Exit Try
                    Else


                        'recurse into the parent..

                        level = level + 1

                        ' Caps the chain of missing parents. A cycle such as A on B and B on A
                        ' keeps recursing until it throws here.
                        If level > 10 Then
                            Throw New Exception("Recursive level has reached " & level)
                        End If

                        addSpecificKey = node.dependsOnDictionaryKey

                        convertBatchStatementsToHierarchyTree(BaseTN, batchStatements, level, addSpecificKey)

                        addSpecificKey = ""


                        LastKeyDependencies = BaseTN.Nodes.Find(parentKey, True)

                        If LastKeyDependencies.Count > 0 Then
                            newTN = LastKeyDependencies(0)
                            newTN.Nodes.Add(stmt.Key, stmt.Key)
                        Else

                            '!!!!!!!!!!!!!!!CYCLIC OR IMPOSSIBLE LINK!!!!!!!!!!!!!!!!!
                            '!!!!!!!!!!!!!!!CYCLIC OR IMPOSSIBLE LINK!!!!!!!!!!!!!!!!!
                            'recursed level into parent which still had no parent.
                            Throw New Exception("Could not find Parent key: " & parentKey)

                        End If
                    End If


                End If

            Next


        Catch ex As Exception
            ' Errors are reported, not rethrown. The caller gets whatever tree was built so far,
            ' and each nested call reports its own failure.
            SqlLib.ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error)
        End Try

        Return BaseTN
    End Function

    '******************************************************************************************************************
    Public Function ExecuteBatchCommands() As Boolean
        Dim SubKeyArray() As String

        Dim DTResultArray() As DataTable = Nothing
        Dim SQLTextArray() As String
        Dim bcount As Integer = 0
        Dim index As Integer = 0

        ' Starts empty so ReDim Preserve can grow it one element per pending statement.
        ReDim SQLTextArray(-1)
        ' The keys are copied out first because assigning a dictionary item while iterating it
        ' with For Each throws.
        ReDim SubKeyArray(BatchStatements.Count - 1)

        Try

            ' We need to capture the async results of functions 
            ' that run SQL and are dependent on parent cmds outside the list

            'extract sub keys into array
            For Each subkey In _BatchStatements
                SubKeyArray(index) = subkey.Key
                index += 1
            Next

            For index = 0 To UBound(SubKeyArray)
                'just collecting up the sql to fire

                Dim bc As SQLLibBatchCommands.BatchCommand = _BatchStatements.Item(SubKeyArray(index))
                If bc.BatchExecutionStatus = EnumBatchExecutionStatus.BatchExecutionStatusNew Then
                    'Add to list of sql to fire
                    ReDim Preserve SQLTextArray(bcount)
                    ' Position of this statement's SQL in SQLTextArray, used to pick its result
                    ' table. For example, with keys A, B, C where B has already succeeded, A gets
                    ' 0, B gets -1 and C gets 1.
                    bc.ExecIndex = bcount
                    SQLTextArray(bcount) = bc.SQLText
                    bcount += 1
                Else
                    bc.ExecIndex = -1
                End If
                ' BatchCommand is a Structure, so bc is a copy. Without writing it back, ExecIndex
                ' is lost.
                _BatchStatements.Item(SubKeyArray(index)) = bc

            Next


            Dim TreeNode As New TreeNode

            ' The tree is only stored on BatchCommandTreeNode. All pending SQL below is sent in
            ' one call regardless of it.
            TreeNode = convertBatchStatementsToHierarchyTree(TreeNode, _BatchStatements)

            BatchCommandTreeNode = TreeNode

            ' The returned tables are in the same order as SQLTextArray, which is what ExecIndex
            ' relies on.
            DTResultArray = SqlLib.OpenDataTableArrayAsync(SQLTextArray, "")



            For index = 0 To UBound(SubKeyArray)
                'Update _batch statement table with results..
                Dim bc As BatchCommand = _BatchStatements.Item(SubKeyArray(index))
                ' -1 marks statements not run in this batch; they keep their earlier result and
                ' status.
                If bc.ExecIndex >= 0 Then
                    bc.DTResult = DTResultArray(bc.ExecIndex)
                    bc.ExecIndex = -1
                    bc.BatchExecutionStatus = EnumBatchExecutionStatus.BatchExecutionStatusSuccess
                    bc.RowsAffected = bc.DTResult.Rows.Count
                    ' Written back for the same reason as the copy above; otherwise the result is
                    ' discarded.
                    BatchStatements.Item(SubKeyArray(index)) = bc

                End If

            Next

            Return True
        Catch ex As Exception
            ' Statements written back before the failure keep their updated values.
            SqlLib.ReportError(ex, "", DLLogger.LogSeverity_Enum.LogSeverity_Error)
            Return False

        End Try


    End Function

    '******************************************************************************************************************
    Public Sub New()

    End Sub


    '******************************************************************************************************************
    Public Sub New(TheSqlLibObject As SqlLib)

        Me.SqlLib = TheSqlLibObject

    End Sub

End Class
End Namespace
