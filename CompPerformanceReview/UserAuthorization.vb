' Manages user accounts in the MstUserID table of the configuration database: logon checks,
' lookups, deletes, password changes, batch saves and per-user settings kept in MstUserConfig. The
' constructor stores the database paths, and each public method opens its own clsDatabase on one
' of them and returns True or False. On failure, the reason is left in _errMsg for the caller to
' read through errMsg. Logon should run first, because ChangePassword, the audit columns written
' by SaveUser and GetUserConfiguration without an explicit ID all use the stored UserID.
Imports OleDb
Public Class UserAuthorization

#Region " Variable Declaration "
    ''' <summary>
    ''' Holds the connection object most recently opened by any method; each call replaces it, and
    ''' CloseConnection acts on whichever one is current.
    ''' </summary>
    Private oDB As clsDatabase
    Private _dbConfigPath As String = ""
    Private _dbEmployeeTree As String = ""
    Private _dbEmpDetail As String = ""

    Private _UserID As String = ""
    Private _UserName As String = ""
    Private _isAdmin As Boolean = False
    Private _isManager As Boolean = False
    Private _errMsg As String = ""
    ''' <summary>
    ''' Filled by Logon from MstUserID.employeeTreeID and used as the key into the employeetree
    ''' table.
    ''' </summary>
    Private _empTreeID As Long
    ''' <summary>
    ''' Stays -1 until Logon loads the pnodeID of a user other than ADMIN.
    ''' </summary>
    Private _GroupID As Long = -1
    Private _JobTitle As String = ""
#End Region

#Region " Property "
    Public Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return _UserName
        End Get
        Set(ByVal Value As String)
            _UserName = Value
        End Set
    End Property

    Public Property isAdmin() As Boolean
        Get
            Return _isAdmin
        End Get
        Set(ByVal Value As Boolean)
            _isAdmin = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores False whatever value it is given, so the flag can only be turned on inside
    ''' Logon.
    ''' </summary>
    Public Property isManager() As Boolean
        Get
            Return _isManager
        End Get
        Set(ByVal Value As Boolean)
            'do nothing
            _isManager = False
        End Set
    End Property

    Public Property empTreeID() As Long
        Get
            Return _empTreeID
        End Get
        Set(ByVal Value As Long)
            _empTreeID = Value
        End Set
    End Property

    Public ReadOnly Property GroupID() As Long
        Get
            Return _GroupID
        End Get
    End Property

    Public ReadOnly Property JobTitle() As String
        Get
            Return _JobTitle
        End Get
    End Property

    Public ReadOnly Property errMsg() As String
        Get
            ' The tag is added only when a message exists, so callers can test errMsg = "" to
            ' detect success.
            Return IIf(_errMsg.Trim = "", "", "[UserAuthorization] " & _errMsg)
        End Get
    End Property
#End Region

#Region " Constructor "
    ''' <summary>
    ''' A constructor cannot return False, so callers must check errMsg afterwards. On the first
    ''' blank argument, all three paths stay blank and later calls open clsDatabase with a blank
    ''' path.
    ''' </summary>
    Public Sub New(ByVal dbConfigPath As String, ByVal dbEmployeeTree As String, ByVal dbEmpDetail As String)
        _errMsg = ""
        If dbConfigPath.Trim = "" Then _errMsg = "dbConfigPath can not be blank." : Exit Sub
        If dbEmployeeTree.Trim = "" Then _errMsg = "dbEmployeeTree can not be blank." : Exit Sub
        If dbEmpDetail.Trim = "" Then _errMsg = "dbEmpDetail can not be blank." : Exit Sub

        _dbConfigPath = dbConfigPath
        _dbEmployeeTree = dbEmployeeTree
        _dbEmpDetail = dbEmpDetail
    End Sub
#End Region

#Region " Logon - Get User Info - Delete User - Change Password "
    ''' <summary>
    ''' Verifies the account row, then loads the display name, group and manager flag. It returns
    ''' True only if every step passes; otherwise errMsg holds the message of the first Err.Raise or
    ''' exception.
    ''' </summary>
    Public Function Logon(ByVal userID As String, ByVal userPwd As String) As Boolean
        _errMsg = ""
        Try
            ' Err.Raise throws, so control jumps to the Catch below, which stores the message and
            ' returns False.
            If userID.Trim = "" Then Err.Raise(100, , "UserID can not be blank.")

            ' Stored before the password is checked, so after a failed logon UserID still holds
            ' the attempted ID.
            _UserID = userID
            Dim dt As DataTable
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            ' Quotes are doubled to keep the value inside the SQL literal, e.g. O'Neil becomes
            ' 'O''Neil'.
            dt = oDB.GetDataTable("select * from mstUserID where UserID = '" & userID.Trim.Replace("'", "''") & "'")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(110, , oDB.ErrMessage)
            ' Exactly one row is required; zero rows and duplicate IDs both end in the "no logon
            ' details" error.
            If dt.Rows.Count = 1 Then
                Dim dr As DataRow
                dr = dt.Rows(0)
                If Not (dr("ACTIVE")) Then Err.Raise(120, , "NON ACTIVE user. Please contact System Administrator to activate your ID.")
                ' Both sides are trimmed, so an entered "abc " matches a stored "abc".
                If dr("UserPwd").ToString.Trim <> userPwd.Trim Then Err.Raise(120, , "Wrong Password. If you forget, contact ADMINISTRATOR to reset your password.")
                _isAdmin = dr("isAdmin")
                _empTreeID = dr("employeeTreeID")
                dr = Nothing
            Else
                Err.Raise(110, , "There is no logon details for this user, please try again.")
            End If

            ' The check ignores case after trimming. The ADMIN account skips the employee tree and
            ' is forced to admin, whatever its isAdmin column says.
            If userID.Trim.ToUpper = "ADMIN" Then
                _UserName = "ADMINISTRATOR"
                _isManager = False
                _isAdmin = True
            Else
                Dim dbTree As clsDatabase
                dbTree = New clsDatabase(_dbEmployeeTree, "ADMIN", "", "")
                ' If no employeetree row matches, dt.Rows(0) below throws, and Logon returns False
                ' with that exception's message.
                dt = dbTree.GetDataTable("select * from employeetree where employeeTreeID = " & _empTreeID)
                If dbTree.ErrMessage.Trim <> "" Then
                    _UserName = " *** ERROR GET NAME *** "
                    Err.Raise(100, , dbTree.ErrMessage)
                End If
                ' Builds "Last, First", e.g. "Smith, Anna".
                _UserName = dt.Rows(0).Item("LastName").ToString.Trim & ", " & dt.Rows(0).Item("FirstName").ToString.Trim
                _GroupID = dt.Rows(0).Item("pnodeID")
                dbTree = Nothing

                Dim loop1 As Integer = 0
                'get manager flag, if it fails the user is not a manager
                Try
                    ' The manager flag comes from configuration code 2. A value of "1" turns it
                    ' on; any other value, a failed lookup or an exception leaves it off.
                    If _isManager = False Then
                        Dim tempData As String = ""
                        If GetUserConfiguration(2, tempData) Then
                            _isManager = IIf(tempData.Trim = "1", True, False)
                        End If
                    End If
                Catch ex As Exception
                    _isManager = False
                End Try
            End If

            oDB = Nothing
            GC.Collect()
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            oDB = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns every account linked to one employee. oTbl is assigned before the row check, so the
    ''' caller receives the empty table even when False is returned.
    ''' </summary>
    Public Function GetUserInfo(ByVal EmpTreeID As Integer, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            oTbl = oDB.GetDataTable("select * from mstUserID where EmployeeTreeID = " & EmpTreeID & "")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(110, , oDB.ErrMessage)
            If oTbl.Rows.Count = 0 Then Err.Raise(405, , "Logon info is not exist.")
            oDB = Nothing
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            oDB = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same lookup keyed on the login ID. The not-found message embeds the ID as given, untrimmed.
    ''' </summary>
    Public Function GetUserInfo(ByVal userID As String, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            oTbl = oDB.GetDataTable("select * from mstUserID where UserID = '" & userID.Trim.Replace("'", "''") & "'")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(110, , oDB.ErrMessage)
            If oTbl.Rows.Count = 0 Then Err.Raise(405, , "User ID '" & userID & "' NOT FOUND")
            oDB = Nothing
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            oDB = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the database error message is checked, so deleting an ID that does not exist still
    ''' returns True.
    ''' </summary>
    Public Function DeleteUser(ByVal userID As String) As Boolean
        _errMsg = ""
        Try
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            oDB.ExecuteNonQuery("Delete from MstUserID where userID = '" & userID.Trim.Replace("'", "''") & "'")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
            oDB = Nothing
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            oDB = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Acts on the logged-on UserID. Both passwords are compared after trimming, so "pw" and " pw "
    ''' count as the same and are rejected.
    ''' </summary>
    Public Function ChangePassword(ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        _errMsg = ""
        Try
            If newPassword.Trim = oldPassword.Trim Then Err.Raise(402, , "New password can not be same with old password.")
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            Dim dt As New DataTable
            dt = oDB.GetDataTable("select * from mstUserID where userID = '" & Me.UserID.Trim.Replace("'", "''") & "'")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , "Fail verify data user. " & vbNewLine & oDB.ErrMessage)
            If dt.Rows.Count < 1 Then Err.Raise(402, , "User ID is not exist.")
            If dt.Rows(0).Item("UserPwd").ToString.Trim <> oldPassword.Trim Then Err.Raise(402, , "Wrong input old password.")

            ' The stored new password is the trimmed value, matching how Logon trims before
            ' comparing.
            oDB.ExecuteNonQuery("update MstUserID set UserPwd = '" & newPassword.Trim.Replace("'", "''") & "' where userID = '" & Me.UserID.Trim.Replace("'", "''") & "'")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
            oDB = Nothing
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            oDB = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each row needs OldID, UserID, Pwd, EmpID, Active and IsAdmin columns. OldID "-1" means
    ''' insert; OldID equal to UserID updates in place; any other OldID renames that account. All
    ''' rows run in one transaction, so any failure undoes the whole batch.
    ''' </summary>
    Public Function SaveUser(ByVal dtUserInfo As DataTable) As Boolean
        _errMsg = ""
        Dim oCmd As OleDb.OleDbCommand = Nothing
        Dim trans As OleDb.OleDbTransaction = Nothing
        Try
            '-------------
            'verification
            '-------------
            If dtUserInfo Is Nothing Then Err.Raise(402, , "User can not be NOTHING")
            If dtUserInfo.Rows.Count = 0 Then Err.Raise(402, , "User can not be blank.")

            '----------------
            'save the record
            '----------------
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            oCmd = oDB.Connection.CreateCommand
            ' BeginTransaction needs an open connection, so it is opened here if the clsDatabase
            ' left it closed.
            If oDB.Connection.State = ConnectionState.Closed Then oDB.Connection.Open()

            trans = oDB.Connection.BeginTransaction          'start new transaction
            oCmd.Transaction = trans
            Dim loop1 As Integer = 0
            For Each dr As DataRow In dtUserInfo.Rows
                If dr("OldID") <> "-1" Then
                    If dr("OldID") = dr("UserID") Then
                        ' ModifiedBy records the logged-on user. The timestamp is written as a
                        ' #-delimited date literal in yyyy-MM-dd HH:mm:ss form.
                        oCmd.CommandText = "update mstUserID set UserPwd = '" & dr("Pwd").ToString.Replace("'", "''") & "', " & _
                            "EmployeeTreeID = " & dr("EmpID") & ", " & _
                            "Active = " & dr("Active") & ", " & _
                            "isAdmin = " & dr("IsAdmin") & ", " & _
                            "ModifiedDate = #" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "#, " & _
                            "ModifiedBy = '" & UserID.Trim.Replace("'", "''") & "' " & _
                            " where UserID = '" & dr("userID").ToString.Replace("'", "''") & "'"
                    Else
                        ' Rename case: the row is found by OldID, and its UserID column is
                        ' overwritten with the new ID.
                        oCmd.CommandText = "update mstUserID set UserID = '" & dr("UserID").ToString.Replace("'", "''") & "', " & _
                         "UserPwd = '" & dr("Pwd").ToString.Replace("'", "''") & "', " & _
                         "EmployeeTreeID = " & dr("EmpID") & ", " & _
                         "Active = " & dr("Active") & ", " & _
                         "isAdmin = " & dr("IsAdmin") & ", " & _
                         "ModifiedDate = #" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "#, " & _
                         "ModifiedBy = '" & UserID.Trim.Replace("'", "''") & "' " & _
                         " where UserID = '" & dr("OldID").ToString.Replace("'", "''") & "'"
                    End If
                Else
                    ' Inserts trim and lowercase the new ID, which updates do not. Created and
                    ' Modified get the same time and the same logged-on user.
                    oCmd.CommandText = "insert into MstUserID " & _
                        "(UserID, UserPwd, EmployeeTreeID, Active, IsAdmin, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy) " & _
                        "values ('" & dr("UserID").ToString.Trim.ToLower.Replace("'", "''") & "', " & _
                        "'" & dr("Pwd").ToString.Trim.Replace("'", "''") & "', " & _
                        "" & dr("EmpID") & ", " & _
                        "" & dr("Active") & ", " & _
                        "" & dr("IsAdmin") & ", " & _
                        "#" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "#, " & _
                        "'" & UserID.Trim.Replace("'", "''") & "', " & _
                        "#" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "#, " & _
                        "'" & UserID.Trim.Replace("'", "''") & "'" & _
                         " )"
                End If
                ' ExecuteNonQuery runs on the command bound to trans, so every row waits on the
                ' single Commit below.
                Dim oiCount As Integer = oCmd.ExecuteNonQuery
                ' An update whose OldID or UserID matches no row affects 0 rows; that raises an
                ' error and rolls back every earlier row in the batch.
                If oiCount = 0 Then Err.Raise(402, , "No record inserted or updated.")
            Next

            ' Commit must come before CloseConnection, because closing with an open transaction
            ' would discard the saved rows.
            trans.Commit()
            trans = Nothing
            oCmd = Nothing
            CloseConnection()

            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            ' trans is Nothing when the failure came before BeginTransaction (e.g. the empty-table
            ' checks), so the error from calling Rollback is swallowed here.
            Try
                trans.Rollback()
                trans = Nothing
                oCmd = Nothing
            Catch ex2 As Exception

            End Try
            ' Runs on both failure paths, so the connection opened for the transaction is released
            ' even when rollback fails.
            CloseConnection()
            Return False
        End Try
    End Function

#End Region

#Region " List User "
    ''' <summary>
    ''' A blank list returns every account except ADMIN. Otherwise the list is placed verbatim
    ''' inside IN (...), e.g. "3,7" gives EmployeeTreeID in (3,7). oDB is not cleared here.
    ''' </summary>
    Public Function ListUser(ByVal listUserID As String, ByRef oTbl As DataTable) As Boolean
        _errMsg = ""
        Try
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            If listUserID.Trim = "" Then
                oTbl = oDB.GetDataTable("select * from MstUserID where UserId <> 'ADMIN'")
            Else
                ' Both callers pass EmployeeTreeIDs (FrmSearchUser, FrmUserMaintenance), so the list filters on that column.
                oTbl = oDB.GetDataTable("select * from MstUserID where EmployeeTreeID in (" & listUserID & ") and userID <> 'ADMIN'")
            End If
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region " Close Connection "
    ''' <summary>
    ''' Closes only an open connection and ignores errors while closing, then always clears oDB, so
    ''' calling it twice or with no connection does nothing harmful.
    ''' </summary>
    Public Sub CloseConnection()
        Try
            If oDB IsNot Nothing AndAlso oDB.Connection.State = ConnectionState.Open Then
                oDB.Connection.Close()
            End If
        Catch ex As Exception

        End Try
        oDB = Nothing
    End Sub
#End Region

#Region " User ID Exist "
    ''' <summary>
    ''' A count of 0 falls off the end of the function, which yields the default False, the same
    ''' result as a failure; errMsg tells the two apart.
    ''' </summary>
    Public Function isUserIDExist(ByVal userID As String) As Boolean
        _errMsg = ""
        Try
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            Dim oiCount As Integer = 0
            Dim fl As Boolean = False
            oiCount = oDB.ExecuteScalar("select count(*) from MstUserID where UserID = '" & userID.Trim.Replace("'", "''") & "'")
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
            If oiCount > 0 Then Return True
            oDB = Nothing

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region " Configuration "
    ''' <summary>
    ''' Reads the [value] stored for one user and code, with sID defaulting to the logged-on UserID.
    ''' A missing setting still returns True, with oConfig blank.
    ''' </summary>
    Public Function GetUserConfiguration(ByVal iCode As Integer, ByRef oConfig As String, Optional ByVal sID As String = "") As Boolean
        _errMsg = ""
        Try
            If sID.Trim = "" Then sID = UserID.Trim

            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            oConfig = ""
            oConfig = oDB.ExecuteScalar("select [value] from MstUserConfig where userID='" & sID.Replace("'", "''") & "' and [Code]=" & iCode)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
            ' Normalizing Nothing to blank lets callers such as Logon call Trim on the result
            ' without a null check.
            If oConfig Is Nothing Then oConfig = ""
            Return True

        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Upsert: counts the existing rows for the user and code, then inserts or updates. An update
    ''' changes only [Value] and leaves the stored Remark as it was.
    ''' </summary>
    Public Function SaveUserConfiguration(ByVal iCode As Integer, ByVal iConfig As String, ByVal iRemark As String, Optional ByVal sID As String = "") As Boolean
        _errMsg = ""
        Try
            oDB = New clsDatabase(_dbConfigPath, "ADMIN", "", "")
            If sID.Trim = "" Then sID = UserID
            Dim oiCount As Integer = 0
            oiCount = oDB.ExecuteScalar("select count(*) from MstUserConfig where userID = '" & sID.Replace("'", "''") & "' and [Code] = " & iCode)
            If oDB.ErrMessage.Trim <> "" Then Err.Raise(402, , oDB.ErrMessage)
            Dim cmdtext As String = ""

            If oiCount = 0 Then
                cmdtext = "insert into MstUserConfig(UserID, [Code], [Value], [Remark]) " & _
                    "values ('" & sID.Replace("'", "''") & "', " & iCode & ", '" & iConfig.Trim.Replace("'", "''") & "', '" & iRemark.Trim.Replace("'", "''") & "' )"
            Else
                cmdtext = "update MstUserConfig set [Value] = '" & iConfig.Trim.Replace("'", "''") & "' " & _
                    " where userID='" & sID.Replace("'", "''") & "' and [Code]=" & iCode
            End If
            ' Here success is judged by the Boolean result of ExecuteNonQuery, and not by
            ' ErrMessage as elsewhere in this class.
            If Not oDB.ExecuteNonQuery(cmdtext) Then
                Err.Raise(402, , oDB.ErrMessage)
            End If
            ' The connection is closed explicitly before oDB is dropped; the failure path leaves
            ' oDB set, so CloseConnection can still release it.
            oDB.Connection.Close()
            oDB = Nothing
            Return True
        Catch ex As Exception
            _errMsg = ex.Message
            Return False
        End Try
    End Function
#End Region

End Class
