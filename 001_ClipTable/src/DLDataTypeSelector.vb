''' <summary>
''' Fills a combo box with SQL data type names for the user to pick from. On load, it rebuilds a
''' DataTable from the XML schema and data stored in application settings, and lists the second
''' column of each row. An older routine builds the list instead by converting five .NET type names
''' through SqlLib for the current server type. It then preselects the entry matching
''' CurrentDataType and shows its length.
''' </summary>
Public Class DLDataTypeSelector
    Inherits System.Windows.Forms.UserControl

    Public Property ServerType As GalteZa.SQLLibConnectionSettings.Server_Type_Enum = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.Server_Type_SQLServer
    Public Property CurrentDataType As GalteZa.SqlLib.StructSQLDataType = Nothing


    ''' <summary>
    ''' Holds the rows loaded from settings; only their second column reaches the combo box.
    ''' </summary>
    Private dtDataTypes As New DataTable

    Public Sub fillDataTypeValuesOld()
        Dim i As Integer = 0
        Dim SqlLib1 As GalteZa.SqlLib
        Dim SQLDataTypes As New List(Of String)
        SQLDataTypes.Add("System.Int16")
        SQLDataTypes.Add("System.Int32")
        SQLDataTypes.Add("System.Int64")
        SQLDataTypes.Add("System.DateTime")
        SQLDataTypes.Add("System.String")
        SqlLib1 = New GalteZa.SqlLib
        SqlLib1.Settings.Server_Type = Me.ServerType


        Dim lastItem As String = ""


        Dim sqlDataType As New GalteZa.SqlLib.StructSQLDataType
        ' An empty structure is replaced by NVARCHAR with length 255, so the loop below has a type
        ' to match.
        If Me.CurrentDataType.DataType Is Nothing Then
            Dim defaultDataType As New GalteZa.SqlLib.StructSQLDataType
            defaultDataType.DataType = "NVARCHAR"
            defaultDataType.DataLength = 255
            Me.CurrentDataType = defaultDataType
        End If

        For Each myDataType In SQLDataTypes

            ' Each .NET type name is converted with a length of 255 for the server type set above.
            sqlDataType = SqlLib1.ConvertDataTableTypeToSQLTypeAndSize(myDataType, 255)

            i = Me.cboDataTypes.Items.Add(sqlDataType.DataType)

            If sqlDataType.DataType = Me.CurrentDataType.DataType Then
                Me.cboDataTypes.SelectedIndex = i
                ' The matched entry takes the caller's length instead of 255.
                sqlDataType.DataLength = Me.CurrentDataType.DataLength 'update existing field with the new datalength from form
                Me.txtDataLength.Text = sqlDataType.DataLength
            End If
        Next

    End Sub

    Public Sub fillDataTypeValues()
        Dim DataTypesHandler As New GalteZa.Common.DLDataTablesHandler
        Dim DataTypeSchemas As New GalteZa.Common.DLDataTablesHandler.structXmlSchemaData
        DataTypeSchemas.xmlSchema = My.Settings.datatypes_schema.ToString
        DataTypeSchemas.xmlData = My.Settings.datatypes_data.ToString
        Me.dtDataTypes = DataTypesHandler.XMLTextToDataTable(DataTypeSchemas)
        DataTypesHandler = Nothing

        Dim DataTypeRow As DataRow = Nothing
        For i = 0 To Me.dtDataTypes.Rows.Count - 1
            DataTypeRow = Me.dtDataTypes.Rows(i)
            Me.cboDataTypes.Items.Add(DataTypeRow.Item(1))
        Next

    End Sub

    Private Sub DLDataTypeSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.fillDataTypeValues()

    End Sub
End Class
