Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net
Imports System.Net.Sockets
Imports System.Configuration
Imports System.Xml

Public Class Library
#Region "Sql Class"
  Public Class Sql
#Region "Variables"
    Private bIsErrorSql As Boolean
    Private sErrorMessageSql As String
    Private lRecordCount As Long
    Private sSqlServerConnection As String
#End Region
#Region "Enum"
    Public Enum __SortOrder As Byte
      Ascending = 1
      Descending = 2
    End Enum
#End Region
#Region "Structures"
    Public Structure StoredProcedureParameters
      Public spName As String
      Public spType As SqlDbType
      Public spValue As Object
    End Structure
#End Region
#Region "ReadOnly Parameters"
    ''' <summary>
    ''' Sets or returns if the class is in an error state.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsError() As Boolean
      Get
        Return bIsErrorSql
      End Get
      Set(ByVal Value As Boolean)
        bIsErrorSql = Value
      End Set
    End Property
    ''' <summary>
    ''' Sets or returns the error message generated when an error occurs.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ErrorMessage() As String
      Get
        Return sErrorMessageSql
      End Get
      Set(ByVal Value As String)
        sErrorMessageSql = Value
      End Set
    End Property
    ''' <summary>
    ''' Gets or sets the number of returned records.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RecordCount() As Long
      Get
        Return lRecordCount
      End Get
      Set(ByVal Value As Long)
        lRecordCount = Value
      End Set
    End Property
    ''' <summary>
    ''' Gets or sets the SQL server connection used by the class.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ServerConnection() As String
      Get
        Return sSqlServerConnection
      End Get
      Set(ByVal Value As String)
        sSqlServerConnection = Value
      End Set
    End Property
#End Region
#Region "Private Procedures"
#Region "Clear Error"
    ''' <summary>
    ''' Resets the control to a non error state.
    ''' </summary>
    ''' <remarks>
    ''' The first error raised by any class functionality sets the object to an error
    ''' state. All subsequent procedures perform a clear error so that processing
    ''' continues.
    ''' </remarks>
    Private Function ClearError()
      bIsErrorSql = False
      sErrorMessageSql = ""
    End Function
#End Region
#Region "Set Error"
    ''' <summary>
    ''' Sets an error condition (bIsError = true) in the class and registers the
    ''' details of the error.
    ''' </summary>
    ''' <param name="pErrorMessage">A string containing the error message.</param>
    ''' <remarks></remarks>
    Private Function SetError(ByVal pErrorMessage As String)
      bIsErrorSql = True
      sErrorMessageSql = pErrorMessage
    End Function
#End Region
#End Region
#Region "Procedures"
#Region "OpenConnection"
    ''' <summary>
    ''' Opens a SQL connection using the connection string specified in the application configuration file. 
    ''' </summary>
    ''' <param name="pSqlConnection">A SQL connection object.</param>
    ''' <returns>True if the SQL connection was opened successfully, false if Not.</returns>
    ''' <remarks>The connection string is ServerConnection, or when that is empty the "Etradein" application setting.</remarks>
    Public Function OpenConnection(ByRef pSqlConnection As SqlConnection) As Boolean
      ' Reset class parameters.
      ClearError()
      ' Store server connection in a function variable.
      Dim sServerConnection As String = sSqlServerConnection
      Try
        ' Open a connection to mainframe
        If pSqlConnection.State = ConnectionState.Closed Then
          ' Open connection to SQL server
          If pSqlConnection.ConnectionString.Length = 0 Then pSqlConnection.ConnectionString = If(String.IsNullOrEmpty(sServerConnection), ConfigurationManager.AppSettings("Etradein"), sServerConnection)
          pSqlConnection.Open()
        End If
        Return True
      Catch oSqlException As SqlException
        ' SQL Error: Set procedure's error state and exit.
        SetError(oSqlException.Message)
        Return False
      Catch oException As Exception
        ' Logic Error: Set procedure's error state and exit.
        SetError(oException.Message)
        Return False
      End Try
    End Function
#End Region
#Region "DeleteData"
    ''' <summary>
    ''' Deletes rows from the specified SQL table
    ''' </summary>
    ''' <param name="pTable">Name of the SQL table.</param>
    ''' <param name="pWhere">Optional WHERE clause.</param>
    ''' <returns>-1 if the command failed, else number of deleted records.</returns>
    ''' <remarks></remarks>
    Public Function DeleteRecords(ByVal pTable As String, Optional ByVal pWhere As String = "", Optional ByVal pTimeout As Long = 120) As Long
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlCommand As New SqlCommand
      Dim iResult As Long = 0
      ' Store server connection in a function variable.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' No error.
      If bResult = True Then
        Try
          ' Create new command.
          Dim sSQL As String = "DELETE FROM " & pTable
          If pWhere.Length > 0 Then sSQL &= " WHERE " & pWhere
          oSqlCommand.CommandTimeout = pTimeout
          oSqlCommand.CommandText = sSQL
          oSqlCommand.Connection = oSqlConnection
          iResult = oSqlCommand.ExecuteNonQuery
          Return iResult
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message)
          Return -1
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message)
          Return -1
        Finally
          ' Close connection
          oSqlConnection.Close()
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          oSqlConnection = Nothing
          oSqlCommand = Nothing
        End Try ' Class closure
      End If
      ' Close connection
      oSqlConnection.Close()
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlCommand = Nothing
      Return -1
    End Function
#End Region
#Region "ExecuteSQL"
    ''' <summary>
    ''' Executes a SQL command or a stored procedure.
    ''' </summary>
    ''' <param name="pSqlStatement">SQL statement.</param>
    ''' <param name="pParameters">Array containing the stored procedure parameters.</param>
    ''' <param name="pCommandType">SQL command type.</param>
    ''' <param name="pTimeout">Time to wait (in seconds) for the command to execute.</param>
    ''' <returns>Number of affected records if success,false (-1) if error.</returns>
    ''' <remarks>Returns:
    '''    >=0 = Number of records affected.
    '''    -1 = Error. See error message.
    ''' </remarks>
    Public Function ExecuteSql(ByVal pSqlStatement As String, Optional ByVal pParameters() As StoredProcedureParameters = Nothing, Optional ByVal pCommandType As CommandType = CommandType.Text, Optional ByVal pTimeout As Long = 120) As Long
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlCommand As New SqlCommand
      Dim iResult As Long
      ' Open a connection to mainframe.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' No error.
      If bResult = True Then
        Try
          'Create a new command.
          oSqlCommand.CommandText = pSqlStatement
          oSqlCommand.Connection = oSqlConnection
          If pParameters Is Nothing Then
            oSqlCommand.CommandType = pCommandType
          Else
            oSqlCommand.CommandType = CommandType.StoredProcedure
          End If
          oSqlCommand.CommandTimeout = pTimeout
          ' Add parameters.
          If Not pParameters Is Nothing Then
            Dim oParameter As SqlClient.SqlParameter
            Dim iIndex As Integer

            For iIndex = LBound(pParameters) To UBound(pParameters)
              oParameter = New SqlClient.SqlParameter

              oParameter.SqlDbType = pParameters(iIndex).spType
              oParameter.Value = pParameters(iIndex).spValue
              oParameter.Direction = ParameterDirection.Input
              oParameter.ParameterName = pParameters(iIndex).spName
              oSqlCommand.Parameters.Add(oParameter)
            Next
            oParameter = Nothing
          End If

          iResult = oSqlCommand.ExecuteNonQuery
          Return iResult
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message())
          Return -1
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message())
          Return -1
        Finally
          ' Close connection
          oSqlConnection.Close()
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          oSqlConnection = Nothing
          oSqlCommand = Nothing
        End Try ' Class closure
      End If
      ' Close connection
      oSqlConnection.Close()
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlCommand = Nothing
      ' Return unsuccessful result.
      Return -1
    End Function
#End Region
#Region "ExecuteSQLWithReturn"
    ''' <summary>
    ''' Executes a SQL command and returns.
    ''' </summary>
    ''' <param name="pSqlStatement">SQL statement.</param>
    ''' <param name="pParameters">Array containing the stored procedure parameters.</param>
    ''' <param name="pCommandType">SQL command type.</param>
    ''' <param name="pTimeout">Time to wait (in seconds) for the command to execute.</param>
    ''' <returns>Stored procedure return value if success,false (-1) if error.</returns>
    ''' <remarks>Returns:
    '''    >=0 = Success.
    '''    -1 = Error. See error message.
    ''' </remarks>
    Public Function ExecuteSqlWithReturn(ByVal pSqlStatement As String, Optional ByVal pParameters() As StoredProcedureParameters = Nothing, Optional ByVal pCommandType As CommandType = CommandType.Text, Optional ByVal pTimeout As Long = 120) As Object
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlCommand As New SqlCommand
      Dim oResult As Object
      ' Open a connection to mainframe.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' No error.
      If bResult = True Then
        Try
          'Create a new command.
          oSqlCommand.CommandText = pSqlStatement
          oSqlCommand.Connection = oSqlConnection
          If pParameters Is Nothing Then
            oSqlCommand.CommandType = pCommandType
          Else
            oSqlCommand.CommandType = CommandType.StoredProcedure
          End If
          oSqlCommand.CommandTimeout = pTimeout
          ' Add parameters.
          Dim oParameter As SqlClient.SqlParameter
          If Not pParameters Is Nothing Then
            Dim iIndex As Integer

            For iIndex = LBound(pParameters) To UBound(pParameters)
              oParameter = New SqlClient.SqlParameter

              oParameter.SqlDbType = pParameters(iIndex).spType
              oParameter.Value = pParameters(iIndex).spValue
              oParameter.Direction = ParameterDirection.Input
              oParameter.ParameterName = pParameters(iIndex).spName
              oSqlCommand.Parameters.Add(oParameter)
            Next
          End If
          ' Parameter for return value
          oParameter = New SqlClient.SqlParameter
          oParameter.SqlDbType = SqlDbType.Int
          oParameter.Direction = ParameterDirection.ReturnValue
          oParameter.ParameterName = "rC"
          oSqlCommand.Parameters.Add(oParameter)
          oParameter = Nothing

          ' The return value is only available once the reader is closed.
          oSqlCommand.ExecuteReader().Close()
          oResult = oSqlCommand.Parameters.Item("rC").Value
          Return oResult
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message())
          Return -1
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message())
          Return -1
        Finally
          ' Close connection
          oSqlConnection.Close()
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          oSqlConnection = Nothing
          oSqlCommand = Nothing
        End Try ' Class closure
      End If
      ' Close connection
      oSqlConnection.Close()
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlCommand = Nothing
      ' Return unsuccessful result.
      Return -1
    End Function
#End Region
#Region "FillArrayWithDataset"
    ''' <summary>
    ''' Fills an array with data from a dataset.
    ''' </summary>
    ''' <param name="pDataset">Dataset.</param>
    ''' <param name="pArray">Array to populate.</param>
    ''' <param name="pSeparator">Column separator.</param>
    ''' <returns>True if the array is populated succesfully, false if error.</returns>
    ''' <remarks></remarks>
    Public Function FillArrayWithDataset(ByVal pDataset As DataSet, ByRef pArray() As String, Optional ByVal pSeparator As String = ",") As Boolean
      ' Reset class parameters.
      ClearError()
      Dim oRow As DataRow
      Try
        Dim l As Long = -1
        Dim i As Byte
        Dim sRowString As String
        ' Remove any leading or trailing spaces.
        pSeparator = pSeparator.Trim
        ' Set the separator to one character.
        If pSeparator.ToString.Length = 0 Then
          ' No separator specified.
          pArray = Nothing
          Throw New Exception("Invalid separator")
        Else
          ' Set separator to single character.
          pSeparator = pSeparator.Substring(0, 1)
        End If
        ' Start data population.
        For Each oRow In pDataset.Tables(0).Rows
          l += 1
          ReDim Preserve pArray(l)
          sRowString = ""
          ' Populate the array from the dataset's row.
          For i = 0 To pDataset.Tables(0).Columns.Count - 1
            sRowString &= Trim(oRow(i).ToString) & pSeparator
          Next
          'Add sRowString to array.
          sRowString = Mid(sRowString, 1, sRowString.Length - 1)
          pArray(l) = sRowString
        Next
        Return True
      Catch oSqlException As SqlException
        ' SQL Error.
        SetError(oSqlException.Message())
        pArray = Nothing
        Return False
      Catch oException As Exception
        ' Logic Error.
        SetError(oException.Message())
        pArray = Nothing
        Return False
      Finally
        oRow = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "FillDatasetFromTextFile"
    ''' <summary>
    ''' Fills a dataset with data from a comma delimited (.csv) text file.
    ''' </summary>
    ''' <param name="pFilename">Text file name.</param>
    ''' <param name="pFilenamePath">physical path to text file.</param>
    ''' <param name="pFields">Column's names to be returned.</param>
    ''' <returns>A datset object.</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function FillDatasetFromTextFile(ByVal pFilename As String, ByVal pFilenamePath As String, Optional ByVal pFields As String = "", Optional ByVal pOrderBy As String = "", Optional ByVal pSortOrder As __SortOrder = __SortOrder.Ascending) As DataSet
      ' Reset class parameters.
      ClearError()
      Dim oDataset As New DataSet
      Dim oOledbConnection As OleDbConnection
      Try
        Dim oOledbDataAdapter As OleDbDataAdapter
        Dim sConnectionString As String
        Dim sSQL As String = ""
        Dim sSortOrder As String = ""
        ' A column outside the field list is sorted on by its own name.
        Dim sOrderBy As String = pOrderBy

        ' Set some defaults.
        If pSortOrder = __SortOrder.Ascending Then
          sSortOrder = " ASC"
        Else
          sSortOrder = " DESC"
        End If
        If pFields.Length > 0 Then
          Dim aFields() As String = Split(pFields, ",")
          Dim i As Integer
          sSQL = "SELECT "
          For i = LBound(aFields) To UBound(aFields)
            sSQL &= "f" & (i + 1).ToString & " AS [" & aFields(i) & "]"
            If i < UBound(aFields) Then sSQL &= ", "
            If aFields(i).ToLower = pOrderBy.ToLower Then sOrderBy = "f" & (i + 1).ToString
          Next
          sSQL &= " FROM " & pFilename
        Else
          sSQL = "SELECT * FROM " & pFilename
        End If
        'Setup the sort order.
        If pOrderBy.Length > 0 Then
          sSQL &= " ORDER BY " & sOrderBy & sSortOrder
        End If
        ' Build a connection string to point at the mainframe dataset.
        sConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & pFilenamePath & "; Extended Properties=""Text;HDR=NO;FORMAT=Delimited"""

        oOledbConnection = New OleDbConnection(sConnectionString)
        oOledbConnection.Open()

        ' Get data.
        oOledbDataAdapter = New OleDbDataAdapter(sSQL, oOledbConnection)
        oDataset = New DataSet("CSVFiles")
        oOledbDataAdapter.Fill(oDataset, pFilename)
        oOledbConnection.Close()
        oOledbConnection = Nothing
        oOledbDataAdapter = Nothing
        Return oDataset
      Catch oSqlException As SqlException
        ' SQL Error.
        SetError(oSqlException.Message)
        Return Nothing
      Catch oException As Exception
        ' Logic Error.
        SetError(oException.Message)
        Return Nothing
      Finally
        If Not oOledbConnection Is Nothing Then oOledbConnection.Dispose()
        Try
          oDataset.Dispose()
        Catch oSqlException As SqlException
        Catch oException As Exception
        End Try
        oDataset = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "GetColumns"
    ''' <summary>
    ''' Returns the columns names in a dataset separated by a comma.
    ''' </summary>
    ''' <param name="pDataset">Dataset.</param>
    ''' <param name="pSeparator">Column separator.</param>
    ''' <returns>A string with the dataset column names.</returns>
    ''' <remarks></remarks>
    Public Function GetColumns(ByVal pDataset As DataSet, Optional ByVal pSeparator As String = ",") As String
      ' Reset class parameters.
      ClearError()
      Dim oTable As DataTable = pDataset.Tables(0)
      Dim oColumn As DataColumn
      Dim oRow As DataRow
      Try
        Dim sColumns As String = ""
        For Each oColumn In oTable.Columns
          sColumns &= oColumn.ColumnName & pSeparator
        Next
        sColumns = Mid(sColumns, 1, sColumns.Length - 1)
        Return sColumns
      Catch oSqlException As SqlException
        ' SQL Error.
        SetError(oSqlException.Message)
        Return Nothing
      Catch oException As Exception
        ' Logic Error.
        SetError(oException.Message)
        Return Nothing
      Finally
        Try
          oTable.Dispose()
        Catch oSqlException As SqlException
        Catch oException As Exception
        End Try
        Try
          oRow.Delete()
        Catch oSqlException As SqlException
        Catch oException As Exception
        End Try
        Try
          oColumn.Dispose()
        Catch oSqlException As SqlException
        Catch oException As Exception
        End Try
        oColumn = Nothing
        oRow = Nothing
        oTable = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "GetField"
    ''' <summary>
    ''' Returns a single field from a SQL table based on a where clause.
    ''' </summary>
    ''' <param name="pTable">Name of the SQL table.</param>
    ''' <param name="pField">Requested field.</param>
    ''' <param name="pWhere">Optional WHERE condition.</param>
    ''' <returns>The requested field from the requested table if success, Nothing if error.</returns>
    ''' <remarks></remarks>
    Public Function GetField(ByVal pTable As String, ByVal pField As String, ByVal pWhere As String, Optional ByVal pTimeout As Long = 120) As Object
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlCommand As New SqlCommand
      Dim oSqlDataAdapter As New SqlDataAdapter
      Dim oSqlDataSet As New DataSet
      ' Store server connection in a function variable.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' Clear recordcount.
      lRecordCount = 0
      ' No error.
      If bResult = True Then
        Try
          Dim sSQLstatement As String = ""
          sSQLstatement &= "SELECT "
          sSQLstatement &= "[" & pField & "] AS " & pField & " FROM "
          sSQLstatement &= pTable
          If pWhere.Trim.Length > 0 Then sSQLstatement &= " WHERE " & pWhere & " "

          oSqlDataAdapter = New SqlDataAdapter(sSQLstatement, oSqlConnection)
          oSqlCommand = New SqlCommand(sSQLstatement, oSqlConnection)
          oSqlCommand.CommandTimeout = pTimeout

          oSqlDataAdapter.SelectCommand = oSqlCommand
          oSqlDataSet = New DataSet()
          oSqlDataAdapter.Fill(oSqlDataSet)
          If oSqlDataSet.Tables(0).Rows.Count > 0 Then
            lRecordCount = oSqlDataSet.Tables(0).Rows.Count
            Return Trim(oSqlDataSet.Tables(0).Rows(0).Item(pField))
          Else
            Return Nothing
          End If
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message)
          Return Nothing
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message)
          Return Nothing
        Finally
          ' Close connection
          oSqlConnection.Close()
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlDataAdapter.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlDataSet.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          oSqlConnection = Nothing
          oSqlDataAdapter = Nothing
          oSqlCommand = Nothing
          oSqlDataSet = Nothing
        End Try ' Class closure
      End If
      ' Close connection
      oSqlConnection.Close()
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlDataAdapter.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlDataSet.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlDataAdapter = Nothing
      oSqlCommand = Nothing
      oSqlDataSet = Nothing
      Return Nothing
    End Function
#End Region
#Region "IsSqlServerAvailable"
    ''' <summary>
    ''' Returns whether or not the SQL server is available.
    ''' </summary>
    ''' <param name="pSqlServer">String containing the SQL server name.</param>
    ''' <returns>True if the SQL server is available, False if not.</returns>
    ''' <remarks></remarks>
    Public Function IsSqlServerAvailable(ByVal pSQLServer As String) As Boolean
      ' Reset class parameters.
      ClearError()
      ' Determine if mainframe is available.
      Dim ipHostInfo As New IPHostEntry
      Dim oIpAddress As IPAddress
      Dim oTcpClient As New TcpClient
      Try
        ipHostInfo = Dns.Resolve(pSQLServer)
        oIpAddress = ipHostInfo.AddressList(0)
        oTcpClient.Connect(oIpAddress, 1433)
        Return True
      Catch oException As Exception
        SetError(oException.Message)
        Return False
      Finally
        oTcpClient.Close()
        oTcpClient = Nothing
        oIpAddress = Nothing
        ipHostInfo = Nothing
      End Try
    End Function
#End Region
#Region "ReturnDataset"
    ''' <summary>
    ''' Returns a dataset based on a SQL command
    ''' </summary>
    ''' <param name="pSqlStatement">String containing a SQL statement</param>
    ''' <returns>True and a dataset object if success, false and nothing if error</returns>
    ''' <remarks>Returns -1 and nothing if error, 0 and nothing if a record is not found, >0 and record count and the resulting adataset if success</remarks>
    Public Function ReturnDataset(ByVal pSqlStatement As String, Optional ByVal pTimeout As Long = 120) As DataSet
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlDataAdapter As New SqlDataAdapter
      Dim oSqlCommand As New SqlCommand
      Dim oResultset As New DataSet
      ' Store server connection in a function variable.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' No error.
      If bResult = True Then
        Try
          ' Clear recordcount.
          lRecordCount = 0
          oSqlDataAdapter = New SqlDataAdapter(pSqlStatement, oSqlConnection)
          oSqlCommand = New SqlCommand(pSqlStatement, oSqlConnection)
          oSqlCommand.CommandTimeout = pTimeout
          oSqlDataAdapter.SelectCommand = oSqlCommand
          oSqlDataAdapter.Fill(oResultset)
          Try
            oSqlDataAdapter.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          lRecordCount = oResultset.Tables(0).Rows.Count
          Return oResultset
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message)
          lRecordCount = -1
          Return Nothing
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message)
          lRecordCount = -1
          Return Nothing
        Finally
          ' Close connection
          oSqlConnection.Close()
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlDataAdapter.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oResultset.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          oSqlConnection = Nothing
          oSqlDataAdapter = Nothing
          oSqlCommand = Nothing
          oResultset = Nothing
        End Try ' Class closure
      End If
      ' Close connection
      oSqlConnection.Close()
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlDataAdapter.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oResultset.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlDataAdapter = Nothing
      oSqlCommand = Nothing
      oResultset = Nothing
      lRecordCount = -1
      Return Nothing
    End Function
#End Region
#Region "ReturnDatasetFromSP"
    ''' <summary>
    ''' Returns a dataset based on a stored procedure
    ''' </summary>
    ''' <param name="pStoredProcedure">String containing a stored procedure call.</param>
    ''' <param name="pParameters">Array containing the stored procedure parameters.</param>
    ''' <returns>Dataset object if success, nothing if error</returns>
    ''' <remarks>Returns -1 if error, 0 if a record is not found, >0 if success and record count</remarks>
    Public Function ReturnDatasetFromSP(ByVal pStoredProcedure As String, Optional ByVal pParameters() As StoredProcedureParameters = Nothing, Optional ByVal pTimeout As Long = 120) As DataSet
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlDataAdapter As New SqlDataAdapter
      Dim oSqlCommand As New SqlCommand
      Dim oResultset As New DataSet
      ' Store server connection in a function variable.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' No error.
      If bResult = True Then
        Dim i As Integer
        Dim oParameter As SqlClient.SqlParameter
        Try
          ' Clear recordcount.
          lRecordCount = 0
          oSqlCommand = New SqlCommand
          oSqlCommand.Connection = oSqlConnection
          oSqlCommand.CommandType = CommandType.StoredProcedure
          oSqlCommand.CommandTimeout = pTimeout
          oSqlCommand.CommandText = pStoredProcedure
          If Not pParameters Is Nothing Then
            oParameter = New SqlClient.SqlParameter
            For i = LBound(pParameters) To UBound(pParameters)
              oParameter = New SqlClient.SqlParameter

              oParameter.SqlDbType = pParameters(i).spType
              oParameter.Value = pParameters(i).spValue
              oParameter.Direction = ParameterDirection.Input
              oParameter.ParameterName = pParameters(i).spName
              oSqlCommand.Parameters.Add(oParameter)
            Next
            oParameter = Nothing
          End If

          lRecordCount = 0
          oSqlDataAdapter.SelectCommand = oSqlCommand
          oSqlDataAdapter.Fill(oResultset)
          Try
            oSqlDataAdapter.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          lRecordCount = oResultset.Tables(0).Rows.Count
          Return oResultset
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message)
          lRecordCount = -1
          Return Nothing
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message)
          lRecordCount = -1
          Return Nothing
        Finally
          ' Close connection
          oSqlConnection.Close()
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlDataAdapter.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oResultset.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          oSqlConnection = Nothing
          oSqlDataAdapter = Nothing
          oSqlCommand = Nothing
          oResultset = Nothing
        End Try ' Class closure
      End If
      ' Unsuccessful return
      lRecordCount = -1
      ' Close connection
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oResultset.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlDataAdapter = Nothing
      oSqlCommand = Nothing
      oResultset = Nothing
      Return Nothing
    End Function
#End Region
#Region "UpdateField"
    ''' <summary>
    ''' Updates a field from a SQL table.
    ''' </summary>
    ''' <param name="pTable">Name of the SQL table.</param>
    ''' <param name="pField">Requested field.</param>
    ''' <param name="pValue">Value to be assigned to the field.</param>
    ''' <param name="pWhere">Optional WHERE condition.</param>
    ''' <returns>-1 if the command failed, else number of affected records.</returns>
    ''' <remarks></remarks>
    Public Function UpdateField(ByVal pTable As String, ByVal pField As String, ByVal pValue As String, Optional ByVal pWhere As String = "", Optional ByVal pTimeout As Long = 120) As Long
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlCommand As New SqlCommand
      ' Store server connection in a function variable.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' No error.
      If bResult = True Then
        Try
          ' Instantiate the variable.
          Dim sSql As String
          sSql = "UPDATE " & pTable & " SET " & pField & " = @pValue"
          If pWhere.Trim.Length > 0 Then sSql &= " WHERE " & pWhere

          oSqlCommand.CommandText = sSql
          oSqlCommand.Parameters.AddWithValue("@pValue", pValue & "")
          oSqlCommand.Connection = oSqlConnection
          oSqlCommand.CommandTimeout = pTimeout
          Dim iResult As Long = oSqlCommand.ExecuteNonQuery
          Return iResult
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message)
          Return -1
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message)
          Return -1
        Finally
          ' Close connection
          oSqlConnection.Close()
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try

          oSqlConnection = Nothing
          oSqlCommand = Nothing
        End Try ' Class closure
      End If
      ' Close connection
      oSqlConnection.Close()
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlCommand = Nothing
      Return -1
    End Function
#End Region
#Region "UpdateRecords"
    ''' <summary>
    ''' Updates records in the specified SQL table
    ''' </summary>
    ''' <param name="pTable">Name of the SQL table.</param>
    ''' <param name="pFields">Name of the SQL table fields.</param>
    ''' <param name="pValues">Values to be assigned to the SQL table fields.</param>
    ''' <param name="pWhere">Optional WHERE clause.</param>
    ''' <param name="pSeparator">Field separator. Must be the same for pFields and pValues</param>
    ''' <returns>-1 if the command failed, else number of affected records.</returns>
    ''' <remarks>Use pWhere and pSeparator to update multiple records at once,</remarks>
    Public Function UpdateRecords(ByVal pTable As String, ByVal pFields As String, ByVal pValues As String, Optional ByVal pWhere As String = "", Optional ByVal pSeparator As String = ",", Optional ByVal pTimeout As Long = 120) As Long
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlConnection As New SqlConnection
      Dim oSqlCommand As New SqlCommand
      ' Store server connection in a function variable.
      Dim bResult As Boolean = OpenConnection(oSqlConnection)
      ' No error.
      If bResult = True Then
        Try
          Dim iResult As Long = 0
          ' Create array for fields.
          Dim aFields() As String = Split(pFields, pSeparator)
          ' Create array for values.
          Dim aValues() As String = Split(pValues, pSeparator)
          ' Check that both array are the same size.
          If UBound(aFields) <> UBound(aValues) Then Throw New Exception("Fields and values do not match")
          ' Start building update statement.
          Dim sSQL As String = "UPDATE " & pTable & " SET "
          Dim i As Byte
          For i = LBound(aFields) To UBound(aFields)
            sSQL &= aFields(i) & " = @p" & i.ToString
            oSqlCommand.Parameters.AddWithValue("@p" & i.ToString, aValues(i))
            If i < UBound(aFields) Then sSQL &= ", "
          Next
          If pWhere.Trim.Length > 0 Then sSQL &= " WHERE " & pWhere

          oSqlCommand.CommandText = sSQL
          oSqlCommand.Connection = oSqlConnection
          oSqlCommand.CommandTimeout = pTimeout
          iResult = oSqlCommand.ExecuteNonQuery()
          Return iResult
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message)
          Return -1
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message)
          Return -1
        Finally
          Try
            oSqlConnection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          Try
            oSqlCommand.Connection.Dispose()
          Catch oSqlException As SqlException
          Catch oException As Exception
          End Try
          oSqlConnection = Nothing
          oSqlCommand = Nothing
        End Try ' Class closure
      End If
      Try
        oSqlConnection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      Try
        oSqlCommand.Connection.Dispose()
      Catch oSqlException As SqlException
      Catch oException As Exception
      End Try
      oSqlConnection = Nothing
      oSqlCommand = Nothing
      Return -1
    End Function
#End Region
#Region "ExecuteSQLWithConnection"
    ''' <summary>
    ''' Executes a SQL command or a stored procedure.
    ''' </summary>
    ''' <param name="pSqlStatement">SQL statement.</param>
    ''' <param name="pParameters">Array containing the stored procedure parameters.</param>
    ''' <param name="pCommandType">SQL command type.</param>
    ''' <param name="pTimeout">Time to wait (in seconds) for the command to execute.</param>
    ''' <returns>Number of affected records if success,false (-1) if error.</returns>
    ''' <remarks>Returns:
    '''    >=0 = Number of records affected.
    '''    -1 = Error. See error message.
    ''' </remarks>
    Public Function ExecuteSqlWithConnection(ByVal pSqlStatement As String, ByVal Conn As SqlConnection, Optional ByVal pParameters() As StoredProcedureParameters = Nothing, Optional ByVal pCommandType As CommandType = CommandType.Text, Optional ByVal pTimeout As Long = 120) As Long
      ' Reset class parameters.
      ClearError()
      ' Create new connection to mainframe.
      Dim oSqlCommand As New SqlCommand
      Dim iResult As Long
      ' A connection that comes in closed is closed again afterwards. It stays the caller's to reuse
      ' and is never disposed here.
      Dim bOpened As Boolean = (Conn.State = ConnectionState.Closed)
      ' Open a connection to mainframe.
      Dim bResult As Boolean = OpenConnection(Conn)
      ' No error.
      If bResult = True Then
        Try
          'Create a new command.
          oSqlCommand.CommandText = pSqlStatement
          oSqlCommand.Connection = Conn
          If pParameters Is Nothing Then
            oSqlCommand.CommandType = pCommandType
          Else
            oSqlCommand.CommandType = CommandType.StoredProcedure
          End If
          oSqlCommand.CommandTimeout = pTimeout
          ' Add parameters.
          If Not pParameters Is Nothing Then
            Dim oParameter As SqlClient.SqlParameter
            Dim iIndex As Integer

            For iIndex = LBound(pParameters) To UBound(pParameters)
              oParameter = New SqlClient.SqlParameter

              oParameter.SqlDbType = pParameters(iIndex).spType
              oParameter.Value = pParameters(iIndex).spValue
              oParameter.Direction = ParameterDirection.Input
              oParameter.ParameterName = pParameters(iIndex).spName
              oSqlCommand.Parameters.Add(oParameter)
            Next
            oParameter = Nothing
          End If

          iResult = oSqlCommand.ExecuteNonQuery
          Return iResult
        Catch oSqlException As SqlException
          ' SQL Error.
          SetError(oSqlException.Message())
          Return -1
        Catch oException As Exception
          ' Logic Error.
          SetError(oException.Message())
          Return -1
        Finally
          ' Close connection
          If bOpened Then Conn.Close()
          Conn = Nothing
          oSqlCommand = Nothing
        End Try ' Class closure
      End If
      ' Close connection
      Conn.Close()
      Conn = Nothing
      oSqlCommand = Nothing
      ' Return unsuccessful result.
      Return -1
    End Function
#End Region
#End Region
  End Class
#End Region
#Region "Event Log Class"
  Public Class EventLog
#Region "Failure/Error Information Procedures"
#Region "WriteEventLog"
    ''' <summary>
    ''' Writes to the event log.
    ''' </summary>
    ''' <param name="pEventLog">String containing the Windows event log to create this entry.</param>
    ''' <param name="pMessage">String containing the text to write into the log.</param>
    ''' <param name="pType">System.Diagnostics.EventLogEntryType enumeration value</param>
    ''' <returns></returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function WriteEventLog(ByVal pEventLog As String, ByVal pMessage As String, ByVal pType As EventLogEntryType) As Boolean
      Try
        ' Instantiate new variables.
        If System.Diagnostics.EventLog.SourceExists(pEventLog) = False Then System.Diagnostics.EventLog.CreateEventSource(pEventLog, pEventLog)
        Using iSystemLog As New System.Diagnostics.EventLog
          ' Set source.
          iSystemLog.Source = pEventLog
          iSystemLog.Log = pEventLog
          ' Write entry.
          iSystemLog.WriteEntry(pMessage, pType)
        End Using
        ' Return successful result.
        Return True
      Catch oException As Exception
        Return False
      End Try ' Class closure
    End Function
#End Region
#End Region
  End Class
#End Region
#Region "Xml Class"
  Public Class Xml
#Region "Variables"
    Private bIsErrorXml As Boolean
    Private sErrorMessageXml As String
#End Region
#Region "ReadOnly Parameters"
    ''' <summary>
    ''' Sets or returns if the class is in an error state.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsError() As Boolean
      Get
        Return bIsErrorXml
      End Get
      Set(ByVal Value As Boolean)
        bIsErrorXml = Value
      End Set
    End Property
    ''' <summary>
    ''' Sets or returns the error message generated when an error occurs.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ErrorMessage() As String
      Get
        Return sErrorMessageXml
      End Get
      Set(ByVal Value As String)
        sErrorMessageXml = Value
      End Set
    End Property
#End Region
#Region "Private Procedures"
#Region "Clear Error"
    ''' <summary>
    ''' Resets the control to a non error state.
    ''' </summary>
    ''' <remarks>
    ''' The first error raised by any class functionality sets the object to an error
    ''' state. All subsequent procedures perform a clear error so that processing
    ''' continues.
    ''' </remarks>
    Private Function ClearError()
      bIsErrorXml = False
      sErrorMessageXml = ""
    End Function
#End Region
#Region "Set Error"
    ''' <summary>
    ''' Sets an error condition (bIsError = true) in the class and registers the
    ''' details of the error.
    ''' </summary>
    ''' <param name="pErrorMessage">A string containing the error message.</param>
    ''' <remarks></remarks>
    Private Function SetError(ByVal pErrorMessage As String)
      bIsErrorXml = True
      sErrorMessageXml = pErrorMessage
    End Function
#End Region
#End Region
#Region "Procedures"
#Region "AddAttribute"
    ''' <summary>
    ''' Adds an attribute to a node
    ''' </summary>
    ''' <param name="pNodeName">String containing node name to tag.</param>
    ''' <param name="pAttribute">Name of the attribute to add.</param>
    ''' <param name="pAttributeValue">String containing the attribute value.</param>
    ''' <param name="pXMLDocument">XmlDocument containing the node to tag.</param>
    ''' <returns></returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function AddAttribute(ByVal pNodeName As String, ByVal pAttribute As String, ByVal pAttributeValue As String, ByRef pXMLDocument As XmlDocument) As Boolean
      ' Reset class parameters.
      ClearError()
      ' Instantiate new variables.
      Dim xAttribute As XmlAttribute
      Dim xNode As XmlNode
      Try
        ' Set parent node.
        xNode = pXMLDocument.GetElementsByTagName(pNodeName).Item(0)

        If pAttribute.Length > 0 And pAttributeValue.Length > 0 Then
          ' Create new attribute.
          xAttribute = pXMLDocument.CreateAttribute(pAttribute)
          ' Set value.
          xAttribute.Value = pAttributeValue
          ' Add attribute to node.
          xNode.Attributes.Append(xAttribute)
        End If
        ' Return successful result.
        Return True
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        Return False
      Catch oException As Exception
        SetError(oException.Message)
        Return False
      Finally
        ' Release variables
        xNode = Nothing
        xAttribute = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "AddNode"
    ''' <summary>
    ''' Adds a node to a XmlDocument object.
    ''' </summary>
    ''' <param name="pNode">String containing node name to add.</param>
    ''' <param name="pNodeValue">String containing the node value.</param>
    ''' <param name="pXMLDocument">XmlDocument containing the document.</param>
    ''' <param name="pParentNode">String containing the parent node name.</param>
    ''' <param name="pAttribute">String containing the attribute to add.</param>
    ''' <param name="pAttributeValue">String containing the attribute value to add.</param>
    ''' <param name="pSaveAs">String containing the name to save the XML file as.</param>
    ''' <returns></returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function AddNode(ByVal pNode As String, ByVal pNodeValue As String, ByRef pXMLDocument As XmlDocument, Optional ByVal pParentNode As String = "", Optional ByVal pAttribute As String = "", Optional ByVal pAttributeValue As String = "", Optional ByVal pSaveAs As String = "") As Boolean
      Dim xAttribute As XmlAttribute
      Dim xnParentNode As XmlNode
      Dim xnNode As XmlNode
      Dim xtNode As XmlText

      ' Reset class properties.
      ClearError()

      ' Check to see that an XML document has been created or loaded.
      If pXMLDocument.DocumentElement Is Nothing Then
        SetError("XML not loaded")
        Return False
      Else
        Try
          ' Get new node.
          xnNode = pXMLDocument.CreateElement(pNode)
          ' Set node value.
          xtNode = pXMLDocument.CreateTextNode(pNodeValue)
          ' Add value to node.
          xnNode.AppendChild(xtNode)
          ' Set parent node.
          If pParentNode.Length = 0 Then
            xnParentNode = pXMLDocument.DocumentElement
          Else
            xnParentNode = pXMLDocument.GetElementsByTagName(pParentNode).Item(0)
          End If
          ' Add node to XML document.
          xnParentNode.AppendChild(xnNode)

          If pAttribute.Length > 0 And pAttributeValue.Length > 0 Then
            ' Create new attribute.
            xAttribute = pXMLDocument.CreateAttribute(pAttribute)
            ' Set value.
            xAttribute.Value = pAttributeValue
            ' Add attribute to node.
            xnNode.Attributes.Append(xAttribute)
          End If
          If pSaveAs.Length > 0 Then
            ' Save the document.
            pXMLDocument.Save(pSaveAs)
          End If

          Return True
        Catch oXmlException As XmlException
          SetError(oXmlException.Message)
          Return False
        Catch oException As Exception
          SetError(oException.Message)
          Return False
        Finally
          ' Release all variables.
          xnNode = Nothing
          xnParentNode = Nothing
          xtNode = Nothing
          xAttribute = Nothing
        End Try ' Class closure
      End If
    End Function
#End Region
#Region "GetAttribute"
    ''' <summary>
    ''' Returns an attribute value from a specified node.
    ''' </summary>
    ''' <param name="pXMLDocument">XmlDocument object containing the XML document.</param>
    ''' <param name="pNodeName">String containing the node name.</param>
    ''' <param name="pAttribute">String containing the attribute name.</param>
    ''' <returns>The requested attribute if success, Nothing if error</returns>
    ''' <remarks></remarks>
    Public Function GetAttribute(ByVal pXMLDocument As XmlDocument, ByVal pNodeName As String, ByVal pAttribute As String) As String
      ' Reset class parameters.
      ClearError()
      Try
        Return pXMLDocument.GetElementsByTagName(pNodeName).Item(0).Attributes(pAttribute).InnerText
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        Return Nothing
      Catch oException As Exception
        SetError(oException.Message)
        Return Nothing
      End Try ' Class closure
    End Function
    ''' <summary>
    ''' Returns an attribute value from a specified node.
    ''' </summary>
    ''' <param name="pXMLDocument">XmlDocument object containing the XML document.</param>
    ''' <param name="pNodeName">String containing the node name.</param>
    ''' <param name="pAttribute">String containing the attribute name.</param>
    ''' <param name="pValue">String containing the requested attribute value.</param>
    ''' <remarks></remarks>
    Public Sub GetAttribute(ByVal pXMLDocument As XmlDocument, ByVal pNodeName As String, ByVal pAttribute As String, ByRef pValue As String)
      ' Reset class parameters.
      ClearError()
      Try
        pValue = pXMLDocument.GetElementsByTagName(pNodeName).Item(0).Attributes(pAttribute).InnerText
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
      Catch oException As Exception
        SetError(oException.Message)
      End Try ' Class closure
    End Sub
#End Region
#Region "GetElement"
    ''' <summary>
    ''' Returns the first element found with the specified tag name.
    ''' </summary>
    ''' <param name="pXMLDocument">XmlDocument object containing the XML document.</param>
    ''' <param name="pElement">String containing element name.</param>
    ''' <returns>The requested element if success, Nothing if error</returns>
    ''' <remarks></remarks>
    Public Function GetElement(ByVal pXMLDocument As XmlDocument, ByVal pElement As String) As String
      ' Reset class parameters.
      ClearError()
      Try
        Return pXMLDocument.GetElementsByTagName(pElement).Item(0).InnerText
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        Return Nothing
      Catch oException As Exception
        SetError(oException.Message)
        Return Nothing
      End Try ' Class closure
    End Function
    ''' <summary>
    ''' Returns the first element found with the specified tag name.
    ''' </summary>
    ''' <param name="pXMLDocument">XmlDocument object containing the XML document.</param>
    ''' <param name="pElement">String containing element name.</param>
    ''' <param name="pValue">String containing requested element value.</param>
    ''' <remarks></remarks>
    Public Sub GetElement(ByVal pXMLDocument As XmlDocument, ByVal pElement As String, ByRef pValue As String)
      ' Reset class parameters.
      ClearError()
      Try
        pValue = pXMLDocument.GetElementsByTagName(pElement).Item(0).InnerText
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
      Catch oException As Exception
        SetError(oException.Message)
      End Try ' Class closure
    End Sub
#End Region
#Region "GetElement2"
    ''' <summary>
    ''' Returns an element from an XMLNode
    ''' </summary>
    ''' <param name="pNode">XmlNode object containing the node to search.</param>
    ''' <param name="pElement">String containing the element to search.</param>
    ''' <returns>The requested element if success, Nothing if error</returns>
    ''' <remarks></remarks>
    Public Function GetElement(ByVal pNode As XmlNode, ByVal pElement As String) As String
      ' Reset class parameters.
      ClearError()
      Try
        Return pNode.Item(pElement).InnerText
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        Return Nothing
      Catch oException As Exception
        SetError(oException.Message)
        Return Nothing
      End Try ' Class closure
    End Function
    ''' <summary>
    ''' Returns an element from an XMLNode
    ''' </summary>
    ''' <param name="pNode">XmlNode object containing the node to search.</param>
    ''' <param name="pElement">String containing the element to search.</param>
    ''' <param name="pValue">String containing the requested value.</param>
    ''' <remarks></remarks>
    Public Sub GetElement(ByVal pNode As XmlNode, ByVal pElement As String, ByRef pValue As String)
      ' Reset class parameters.
      ClearError()
      Try
        pValue = pNode.Item(pElement).InnerText
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        pValue = Nothing
      Catch oException As Exception
        SetError(oException.Message)
        pValue = Nothing
      End Try ' Class closure
    End Sub
#End Region
#Region "GetNode"
    ''' <summary>
    ''' Returns an item from a XmlNodeList object.
    ''' </summary>
    ''' <param name="pNodeList">XmlNodeList object containing the list of nodes.</param>
    ''' <param name="pItem">Integer containing the requested node.</param>
    ''' <returns>The requested node if success, Nothing if error</returns>
    ''' <remarks></remarks>
    Public Function GetNode(ByVal pNodeList As XmlNodeList, Optional ByVal pItem As Integer = 0) As XmlNode
      ' Reset class parameters.
      ClearError()
      Try
        Return pNodeList.Item(pItem)
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        Return Nothing
      Catch oException As Exception
        SetError(oException.Message)
        Return Nothing
      End Try ' Class closure
    End Function
    ''' <summary>
    ''' Returns an item from a XmlNodeList object.
    ''' </summary>
    ''' <param name="pNodeList">XmlNodeList object containing the list of nodes.</param>
    ''' <param name="pNode">XmlNode containing the requested node.</param>
    ''' <param name="pItem">Integer containing the requested node.</param>
    ''' <returns>Nothing if error</returns>
    ''' <remarks></remarks>
    Public Sub GetNode(ByVal pNodeList As XmlNodeList, ByRef pNode As XmlNode, Optional ByVal pItem As Integer = 0)
      ' Reset class parameters.
      ClearError()
      Try
        pNode = pNodeList.Item(pItem)
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        pNode = Nothing
      Catch oException As Exception
        SetError(oException.Message)
        pNode = Nothing
      End Try ' Class closure
    End Sub
#End Region
#Region "GetNodeList"
    ''' <summary>
    ''' Returns the element node list requested, Nothing if error
    ''' </summary>
    ''' <param name="pXMLDocument">XmlDocument object containing the XML document.</param>
    ''' <param name="pNode">String containing the requested element.</param>
    ''' <returns>An XmlNodeList object</returns>
    ''' <remarks>Returns the node list if success, Nothing if error</remarks>
    Public Function GetNodeList(ByVal pXMLDocument As XmlDocument, ByVal pNode As String) As XmlNodeList
      ' Reset class parameters.
      ClearError()
      Dim oReturnNodes As XmlNodeList
      Try
        oReturnNodes = pXMLDocument.GetElementsByTagName(pNode)
        Return oReturnNodes
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        Return Nothing
      Catch oException As Exception
        SetError(oException.Message)
        Return Nothing
      Finally
        oReturnNodes = Nothing
      End Try ' Class closure
    End Function
    ''' <summary>
    ''' Returns the element node list requested through the pNodeList parameter, Nothing if error
    ''' </summary>
    ''' <param name="pXMLDocument">XmlDocument object containing the XML document.</param>
    ''' <param name="pNode">String containing the requested element.</param>
    ''' <param name="pNodeList">XmlNodeList object to be returned.</param>
    ''' <remarks></remarks>
    Public Sub GetNodeList(ByVal pXMLDocument As XmlDocument, ByVal pNode As String, ByRef pNodeList As XmlNodeList)
      ' Reset class parameters.
      ClearError()
      Try
        pNodeList = pXMLDocument.GetElementsByTagName(pNode)
      Catch oXmlException As XmlException
        SetError(oXmlException.Message)
        pNodeList = Nothing
      Catch oException As Exception
        SetError(oException.Message)
        pNodeList = Nothing
      End Try ' Class closure
    End Sub
#End Region
#Region "InsertAfter"
    ''' <summary>
    ''' Inserts a node into argument pXMLDocument after node specified through argument pInsertAfterNode.
    ''' </summary>
    ''' <param name="pParent">String containing the name of the parent node to append the new node.</param>
    ''' <param name="pInsertAfterNode">String containing the node name to insert the new node next to.</param>
    ''' <param name="pNewNodeName">String containing the node name of the node to insert.</param>
    ''' <param name="pNewNodeValue">String containing the Node Value of the node to insert.</param>
    ''' <param name="pXMLDocument">XmlDocument containing a link to the source XML document.</param>
    ''' <returns></returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function InsertAfter(ByVal pParent As String, ByVal pInsertAfterNode As String, ByVal pNewNodeName As String, ByVal pNewNodeValue As String, ByRef pXMLDocument As XmlDocument) As Boolean
      ' Reset class parameters.
      ClearError()
      ' Instantiate new variables.
      Dim xNewChild As XmlElement
      Dim xParent As XmlNode
      Try
        ' Set parent node
        xParent = pXMLDocument.GetElementsByTagName(pParent).Item(0)

        ' Create new element.
        xNewChild = pXMLDocument.CreateElement(pNewNodeName)
        ' Add value to element.
        xNewChild.InnerText = pNewNodeValue
        ' Insert node
        xParent.InsertAfter(xNewChild, xParent(pInsertAfterNode))
        ' Return successful result.
        Return True
      Catch oXmlException As XmlException
        ' Exceptional XmlDocument error. 
        SetError(oXmlException.Message)
        Return False
      Catch oException As Exception
        ' Exceptional error.
        SetError(oException.Message)
        Return False
      Finally
        ' Release variables.
        xParent = Nothing
        xNewChild = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "InsertBefore"
    ''' <summary>
    ''' Inserts a node into an XmlDocument object.
    ''' </summary>
    ''' <param name="pParent">String containing the name of the parent node to append the new node.</param>
    ''' <param name="pInsertAfterNode">String containing the node name to insert the new node next to.</param>
    ''' <param name="pNewNodeName">String containing the node name of the node to insert.</param>
    ''' <param name="pNewNodeValue">String containing the Node Value of the node to insert.</param>
    ''' <param name="pXMLDocument">XmlDocument containing a link to the source XML document.</param>
    ''' <returns></returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function InsertBefore(ByVal pParent As String, ByVal pInsertAfterNode As String, ByVal pNewNodeName As String, ByVal pNewNodeValue As String, ByRef pXMLDocument As XmlDocument) As Boolean
      ' Reset class parameters.
      ClearError()
      ' Instantiate new variables.
      Dim xNewChild As XmlElement
      Dim xParent As XmlNode
      Try
        ' Set parent node
        xParent = pXMLDocument.GetElementsByTagName(pParent).Item(0)

        ' Create new element.
        xNewChild = pXMLDocument.CreateElement(pNewNodeName)
        ' Add value to element.
        xNewChild.InnerText = pNewNodeValue
        ' Insert node
        xParent.InsertBefore(xNewChild, xParent(pInsertAfterNode))
        ' Return successful result.
        Return True
      Catch oXmlException As XmlException
        ' Exceptional XmlDocument error. 
        SetError(oXmlException.Message)
        Return False
      Catch oException As Exception
        ' Exceptional error.
        SetError(oException.Message)
        Return False
      Finally
        ' Release variables.
        xParent = Nothing
        xNewChild = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "InsertBefore"
    ''' <summary>
    ''' Inserts a node into an XmlDocument object.
    ''' </summary>
    ''' <param name="pParent">String containing the name of the parent node to append the new node.</param>
    ''' <param name="pInsertBeforeNode">String containing the node name to insert the new node next to.</param>
    ''' <param name="pNewNodeName">String containing the node name of the node to insert.</param>
    ''' <param name="pNewNodeValue">String containing the Node Value of the node to insert.</param>
    ''' <param name="pXMLDocument">XmlDocument containing a link to the source XML document.</param>
    ''' <param name="pAttributeName">Attribute name.</param>
    ''' <param name="pAttributeValue">Attribute value.</param>
    ''' <param name="pAttributeName2">Attribute name.</param>
    ''' <param name="pAttributeValue2">Attribute value.</param>
    ''' <returns>True if success, False if error</returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function InsertBefore(ByVal pParent As String, ByVal pInsertBeforeNode As String, ByVal pNewNodeName As String, ByVal pNewNodeValue As String, ByRef pXMLDocument As XmlDocument, ByVal pAttributeName As String, ByVal pAttributeValue As String, Optional ByVal pAttributeName2 As String = "", Optional ByVal pAttributeValue2 As String = "") As Boolean
      ' Reset class parameters.
      ClearError()
      ' Instantiate new variables.
      Dim oAttribute As XmlAttribute
      Dim oNewChild As XmlElement
      Dim oParent As XmlNode
      Try
        ' Set parent node
        oParent = pXMLDocument.GetElementsByTagName(pParent).Item(0)

        ' Create new element.
        oNewChild = pXMLDocument.CreateElement(pNewNodeName)
        ' Add value to element.
        oNewChild.InnerText = pNewNodeValue
        ' Insert node
        oParent.InsertBefore(oNewChild, oParent(pInsertBeforeNode))
        ' Insert attribute
        If pAttributeName.Length > 0 And pAttributeValue.Length > 0 Then
          oAttribute = pXMLDocument.CreateAttribute(pAttributeName)
          oAttribute.Value = pAttributeValue
          oNewChild.Attributes.Append(oAttribute)
        End If
        If pAttributeName2.Length > 0 And pAttributeValue2.Length > 0 Then
          oAttribute = pXMLDocument.CreateAttribute(pAttributeName2)
          oAttribute.Value = pAttributeValue2
          oNewChild.Attributes.Append(oAttribute)
        End If

        ' Return successful result.
        Return True
      Catch oXmlException As XmlException
        ' Exceptional XmlDocument error. 
        SetError(oXmlException.Message)
        Return False
      Catch oException As Exception
        ' Exceptional error.
        SetError(oException.Message)
        Return False
      Finally
        ' Release variables.
        oAttribute = Nothing
        oParent = Nothing
        oNewChild = Nothing
      End Try ' Class closure
    End Function

#End Region
#Region "LoadXml"
    ''' <summary>
    ''' Loads a string with xml into an XmlDocument object.
    ''' </summary>
    ''' <param name="pXMLString">String containing the Xml to be loaded.</param>
    ''' <returns>An XmlDocument object if success, Nothing if error</returns>
    ''' <remarks></remarks>
    Public Function LoadXml(ByVal pXMLString As String) As XmlDocument
      ' Reset class parameters.
      ClearError()
      Dim oXmlDocument As New XmlDocument
      Try
        ' Do not resolve external entities.
        oXmlDocument.XmlResolver = Nothing
        ' Load the Xml into the XmlDocument object.
        oXmlDocument.LoadXml(pXMLString)
        Return oXmlDocument
      Catch oXmlException As XmlException
        ' XmlDocument error. 
        SetError(oXmlException.Message)
        Return Nothing
      Catch oException As Exception
        ' Exceptional error.
        SetError(oException.Message)
        Return Nothing
      Finally
        ' Release variables.
        oXmlDocument = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "LoadXmlFromFile"
    ''' <summary>
    ''' Loads an xml file into an XmlDocument object.
    ''' </summary>
    ''' <param name="pFilename">String containing the path and filename of the Xml file to be loaded.</param>
    ''' <returns>An XmlDocument object if success, Nothing if error</returns>
    ''' <remarks></remarks>
    Public Function LoadXmlFromFile(ByVal pFilename As String) As XmlDocument
      ' Reset class parameters.
      ClearError()
      Dim oXmlDocument As New XmlDocument()
      Try
        ' Do not resolve external entities.
        oXmlDocument.XmlResolver = Nothing
        ' Load the Xml into the XmlDocument object.
        oXmlDocument.Load(pFilename)
        Return oXmlDocument
      Catch oXmlException As XmlException
        ' Exceptional XmlDocument error. 
        SetError(oXmlException.Message)
        Return Nothing
      Catch oException As Exception
        ' Exceptional error.
        SetError(oException.Message)
        Return Nothing
      Finally
        ' Release variables
        oXmlDocument = Nothing
      End Try ' Class closure
    End Function
#End Region
#Region "RemoveNode"
    ''' <summary>
    ''' Removes a node and the associated children from a XmlDocument object.
    ''' </summary>
    ''' <param name="pXMLDocument">XmlDocument containing the document to remove the node.</param>
    ''' <param name="pNode">String containing the name of the node to remove.</param>
    ''' <returns></returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function RemoveNode(ByVal pNode As String, ByRef pXMLDocument As XmlDocument) As Boolean
      ' Reset class parameters.
      ClearError()
      Dim oNodeList As XmlNodeList = pXMLDocument.GetElementsByTagName(pNode)
      Try
        ' Remove parent node an all it's children.
        oNodeList(0).ParentNode.RemoveChild(oNodeList(0))
        ' Return successful result.
        Return True
      Catch xmlEx As XmlException
        ' Exceptional XmlDocument error. 
        SetError(xmlEx.Message)
        Return False
      Catch generalEx As Exception
        ' Exceptional error.
        SetError(generalEx.Message)
        Return False
      Finally
        ' Release variables.
        oNodeList = Nothing
      End Try ' Class closure
    End Function
    ''' <summary>
    ''' Removes a child node and its children from a XmlDocument object.
    ''' </summary>
    ''' <param name="pNodeName">String containing the name of the node to remove.</param>
    ''' <param name="pXMLDocument">XmlDocument containing the document to remove the node.</param>
    ''' <param name="pParentName">String containing the name of the parent node.</param>
    ''' <param name="pPlace">Integer containing the place to remove in the node list.</param>
    ''' <returns></returns>
    ''' <remarks>Returns True if success, False if error</remarks>
    Public Function RemoveChildNode(ByVal pNodeName As String, ByRef pXMLDocument As XmlDocument, Optional ByVal pParentName As String = "", Optional ByVal pPlace As Integer = 0) As Boolean
      ' Reset class parameters.
      ClearError()
      ' Instantiate new variables.
      Dim oParentNode As XmlNode
      Dim oNode As XmlNode
      oParentNode = pXMLDocument.GetElementsByTagName(pParentName).Item(0)
      oNode = pXMLDocument.GetElementsByTagName(pNodeName).Item(pPlace)
      Try
        ' With no parent name, the node is removed from its own parent.
        If pParentName.Length = 0 Then oParentNode = oNode.ParentNode
        ' Remove parent node an all its children.
        oParentNode.RemoveChild(oNode)
        ' Return successful result.
        Return True
      Catch xmlEx As XmlException
        ' Exceptional XmlDocument error. 
        SetError(xmlEx.Message)
        Return False
      Catch oException As Exception
        ' Exceptional error.
        SetError(oException.Message)
        Return False
      Finally
        oParentNode = Nothing
        oNode = Nothing
      End Try ' Class closure
    End Function
#End Region
#End Region
  End Class
#End Region
End Class
