' Holds application-wide state: the shared boundary-condition objects, a units table, several
' folder paths, a decimal-separator flag and a one-row version table. SetGlobalConditions fills
' the private fields behind the read-only properties, so those properties return Nothing, False or
' 0 until it has run. It also loads DataTableUnits from disk and builds the version table, so it
' needs to run before any code reads these values.
Imports System.Data
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Globalization

Public Module GlobalModule


#Region "Declarations"
    Public Const NMaxRefrigrants As Integer = 5


#End Region
    ' The following structures are used to replace fluids in a ctitical pressure ratio situation
    Public Structure FluidFeatureSTR
        Friend fluid As String
        Friend cas As String
        Friend fullname As String
        Friend chemname As String
        Friend FileName As String
        Friend junk As String
        Friend wmstring As String
        Friend wm As Double
        Friend tnbptstring As String
        Friend tnbpt As Double
        Friend tcstring As String
        Friend tc As Double
        Friend pcstring As String
        Friend pc As Double
        Friend dcstring As String
        Friend dc As Double
        Friend acfstring As String
        Friend acf As Double
        Friend nc As Integer
        Friend comp() As String
        Friend X() As Double
        Friend WmElements() As Double
    End Structure
#Region "Application variables related to the user"
    ''' <summary>
    ''' Both objects are created when the module initializes. BordConditions is the instance that
    ''' formRefState reads and writes.
    ''' </summary>
    Public BordConditions As New BordConditionClass ' Boundary Condition properties
    Public BordConditionPreferences As New BordConditionClass ' Boundary Condition Preferences properties
#End Region

    Public Sub SetGlobalConditions()
        ' Unit.xml is read from the executable's folder. If it is missing or malformed, ReadXml
        ' throws, and none of the fields below are set.
        DataTableUnits.ReadXml(My.Application.Info.DirectoryPath & "\Unit.xml")
        var_ApplicationFolderLocal = My.Application.Info.DirectoryPath
        ' Reading LocalUserAppDataPath creates that per-user folder if it does not exist yet.
        var_LocalUserFolderLocal = Application.LocalUserAppDataPath
        var_AllUsersFolderLocal = Application.CommonAppDataPath
        var_UserDocumentsFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' These paths are built by string concatenation, giving for example
        ' MyDocuments\CycleD-HX\Examples. Nothing here creates these folders on disk.
        var_CycleD_HX_In_UserDocumentsFolder = var_UserDocumentsFolder & "\CycleD-HX"
        var_ExamplesFolder = var_CycleD_HX_In_UserDocumentsFolder & "\Examples"
        ' Internat is True for cultures whose decimal separator is a comma, for example "," under
        ' fr-FR, and False for cultures such as en-US that use ".".
        If CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator = "," Then
            var_Internat = True
        Else
            var_Internat = False
        End If
        var_VersionNumber = 1.0
        ' The result is a table named ProgramVersion with one Double column, Version, holding a
        ' single row with the value 1.0.
        var_DataTableVersion.TableName = "ProgramVersion"
        var_DataTableVersion.Columns.Add("Version", Type.GetType("System.Double"))
        Dim R As DataRow = var_DataTableVersion.NewRow
        R("Version") = var_VersionNumber
        var_DataTableVersion.Rows.Add(R)
    End Sub

    Private var_Internat As Boolean
    Private var_ApplicationFolderLocal As String
    Private var_LocalUserFolderLocal As String
    Private var_AllUsersFolderLocal As String
    Private var_UserDocumentsFolder As String
    Private var_CycleD_HX_In_UserDocumentsFolder As String
    Private var_ExamplesFolder As String
    Private var_VersionNumber As Double

    Public ReadOnly Property ApplicationFolder As String
        Get
            Return var_ApplicationFolderLocal
        End Get
    End Property
    Public ReadOnly Property UserApplicationFolder As String
        Get
            Return var_LocalUserFolderLocal
        End Get
    End Property
    Public ReadOnly Property Internat As Boolean
        Get
            Return var_Internat
        End Get
    End Property
    Public ReadOnly Property AllApplicationUsersFolder As String
        Get
            Return var_AllUsersFolderLocal
        End Get
    End Property

    Public ReadOnly Property UserDocumentsFolder As String
        Get
            Return var_UserDocumentsFolder
        End Get
    End Property
    Public ReadOnly Property CycleD_HX_In_UserDocumentsFolder As String
        Get
            Return var_CycleD_HX_In_UserDocumentsFolder
        End Get
    End Property
    Public ReadOnly Property ExamplesFolder As String
        Get
            Return var_ExamplesFolder
        End Get
    End Property
    Public ReadOnly Property VersionNumber As Double
        Get
            Return var_VersionNumber
        End Get
    End Property

    Public DataTableUnits As New DataTable ' Contains the system of units and the numerical constant to convert from international units

    Private var_DataTableVersion As New System.Data.DataTable
    Public ReadOnly Property DataTableVersion As System.Data.DataTable
        Get
            Return var_DataTableVersion
        End Get
    End Property

End Module
