' Holds the program's startup preferences (unit system, saturation input type and reference state)
' and saves them to or loads them from StartupPreferences.xml in UserApplicationFolder through a
' DataSet. ReadStartupPreferencesFile loads the file's Startup and Preferences tables and falls
' back to built-in defaults if the file is missing or unreadable. WriteStartupPreferencesFile
' first calls ReadClassPreferencesToSaveIntoAFile to fill TabToSave, then writes that table next
' to a version table and a Startup table. Two small holder classes keep fluid feature values
' passed in through SetProperties.
Imports System.Xml
Public Class BordConditionClass
    'Fenetre de départ ------------
    Private var_DislayOpeningWindow As Boolean
    Private var_FileLoad As Integer

    'Condition de base -------------
    'Unité
    Private var_Unit As String
    'Unité conversion
    Private var_UnitInteger As Integer
    'Type de données triplet P,T,C. 0 pour TCs et PCs. 1 pour T et PCs. 2 pour P et Cert
    Private var_InputTypeEvCondSat As Integer
    'Valeur de référence pour les propriétés d'entropie et d'enthalpie
    Private var_RefState As Integer
    Private var_RefStateString As String
    'Preference du programme
    Private var_TabPreferences As DataTable
    Private var_RowChangedPreferences As DataRow

    'Variables utilisé pour la lecture et l'écriture de condition de base
    Private varTabToSave As DataTable

    'Variable to reload up the triplet
    Private varInputTypeEvCondSatPreviuos As Integer
    ''' <summary>
    ''' Set by the InputTypeEvCondSat setter. It is True only when the last assignment changed the
    ''' value.
    ''' </summary>
    Private varChangeOptPressTemp As Boolean


    Public Property DislayOpeningWindow() As Boolean
        Get
            Return var_DislayOpeningWindow
        End Get
        Set(ByVal value As Boolean)
            var_DislayOpeningWindow = value
        End Set
    End Property

    Public Property FileLoad() As Integer
        Get
            Return var_FileLoad
        End Get
        Set(ByVal value As Integer)
            var_FileLoad = value
        End Set
    End Property

    Public Property Unit() As String
        Get
            Return var_Unit
        End Get
        Set(ByVal value As String)
            var_Unit = value
        End Set
    End Property

    Public ReadOnly Property UnitInteger() As Integer
        Get
            ' Recomputed on every read from the Unit text. An unknown label or Nothing gives 0,
            ' the same as "SI with K". For example, "SI with °C" gives 1.
            Select Case var_Unit
                Case "SI with K"
                    var_UnitInteger = 0
                Case "SI with °C"
                    var_UnitInteger = 1
                Case "I-P Inch-Pund"
                    var_UnitInteger = 2
                Case Else
                    var_UnitInteger = 0
            End Select
            Return var_UnitInteger
        End Get
    End Property

    Public Property InputTypeEvCondSat() As Integer
        Get
            Return var_InputTypeEvCondSat
        End Get
        Set(ByVal value As Integer)
            ' The old value is saved before it is overwritten so the two can be compared. Setting
            ' 1 and then 2 gives True, and setting 2 again gives False. Each assignment replaces
            ' the flag.
            varInputTypeEvCondSatPreviuos = var_InputTypeEvCondSat
            var_InputTypeEvCondSat = value
            If var_InputTypeEvCondSat <> varInputTypeEvCondSatPreviuos Then
                varChangeOptPressTemp = True
            Else
                varChangeOptPressTemp = False
            End If
        End Set
    End Property

    Public ReadOnly Property ChangeOptPressTemp() As Boolean
        Get
            Return varChangeOptPressTemp
        End Get
    End Property

    Public Property RefState() As Integer
        Get
            Return var_RefState
        End Get
        Set(ByVal value As Integer)
            var_RefState = value
        End Set
    End Property

    Public ReadOnly Property RefStateString() As String
        Get
            ' An out-of-range RefState such as 7 maps to "DEF", the same as 0.
            Select Case var_RefState
                Case 0
                    var_RefStateString = "DEF"
                Case 1
                    var_RefStateString = "NBP"
                Case 2
                    var_RefStateString = "ASH"
                Case 3
                    var_RefStateString = "IIR"
                Case Else
                    var_RefStateString = "DEF"
            End Select
            Return var_RefStateString
        End Get
    End Property

    Public Property TabToSave() As DataTable
        Get
            Return varTabToSave
        End Get
        Set(ByVal value As DataTable)
            varTabToSave = value
        End Set
    End Property

    Friend Sub ReadStartupPreferencesFile()
        Dim VarDataSet As New DataSet

        ' When the file is missing or ReadXml throws, a message is shown and the defaults are
        ' applied. Table and row lookups after a successful read are outside the Try, so the file
        ' must contain Startup and Preferences tables, each with a first row.
        If FileIO.FileSystem.FileExists(UserApplicationFolder & "\StartupPreferences.xml") = True Then
            Try
                VarDataSet.ReadXml(UserApplicationFolder & "\StartupPreferences.xml")
            Catch ex As Exception
                MsgBox("Problem encountered reading the file StartupPreferences.xml")
                SetDefaultPreferences()
                Exit Sub
            End Try
            ' Only the first row of each table is used.
            DislayOpeningWindow = CBool(VarDataSet.Tables("Startup").Rows(0)("DisplayOpeningWindow"))
            FileLoad = CInt(VarDataSet.Tables("Startup").Rows(0)("FileLoad"))
            SetParametersbyTableRow(VarDataSet.Tables("Preferences").Rows(0))

        Else
            MsgBox("The startup file does not exist, default preference will be applied." & vbCrLf &
                   "To change the default setting, select option \ default setting")
            SetDefaultPreferences()
        End If

    End Sub

    ''' <summary>
    ''' The defaults used when the startup file is missing or can't be read. They are not written
    ''' to disk here.
    ''' </summary>
    Private Sub SetDefaultPreferences()
        DislayOpeningWindow = False
        FileLoad = 2
        var_Unit = "SI with K"
        RefState = 0
        ' Goes through the setter, so ChangeOptPressTemp is updated too. On a new instance the
        ' previous value is 0, so setting 1 makes the flag True.
        InputTypeEvCondSat = 1
    End Sub


    ''' <summary>
    ''' Builds a one-row table named "Preferences", the table name that ReadFile and
    ''' ReadStartupPreferencesFile look up. A copy is stored in TabToSave.
    ''' </summary>
    Friend Sub ReadClassPreferencesToSaveIntoAFile()
        Dim DataRow As DataRow
        Dim VarDataTable As New DataTable

        VarDataTable.TableName = "Preferences"
        VarDataTable.Columns.Add("Unit", System.Type.GetType("System.String"))
        VarDataTable.Columns.Add("InputTypeEvCondSat", System.Type.GetType("System.Int32"))
        VarDataTable.Columns.Add("RefState", System.Type.GetType("System.Int32"))

        DataRow = VarDataTable.NewRow()
        DataRow("Unit") = Unit
        DataRow("InputTypeEvCondSat") = InputTypeEvCondSat
        DataRow("RefState") = RefState

        VarDataTable.Rows.Add(DataRow)
        TabToSave = VarDataTable.Copy

    End Sub

    ''' <summary>
    ''' No exception handling, so read errors reach the caller. Only the Preferences values are
    ''' applied, and DislayOpeningWindow and FileLoad are left unchanged.
    ''' </summary>
    Friend Sub ReadFile(ByVal Address As String)
        Dim VarDataSet As New DataSet
        VarDataSet.ReadXml(Address)
        SetParametersbyTableRow(VarDataSet.Tables("Preferences").Rows(0))

    End Sub


    ''' <summary>
    ''' Assigns through the property setters, so loading preferences also refreshes
    ''' ChangeOptPressTemp.
    ''' </summary>
    Private Sub SetParametersbyTableRow(ByVal Row As DataRow)
        Unit = CStr(Row("Unit"))
        InputTypeEvCondSat = CInt(Row("InputTypeEvCondSat"))
        RefState = CInt(Row("RefState"))
    End Sub

    ''' <summary>
    ''' MemberwiseClone is shallow, so DataTable and DataRow fields such as TabToSave are shared by
    ''' the clone and the original.
    ''' </summary>
    Public Function BordConditionClone() As BordConditionClass
        Return DirectCast(Me.MemberwiseClone, BordConditionClass)
    End Function


    Friend Sub WriteStartupPreferencesFile()
        Dim VarDataSet As New DataSet
        Dim DataRow As DataRow

        ' A copy is added because a DataTable that already belongs to another DataSet cannot be
        ' added to this one.
        VarDataSet.Tables.Add(DataTableVersion.Copy())

        VarDataSet.Tables.Add("Startup")
        VarDataSet.Tables("Startup").Columns.Add("DisplayOpeningWindow", System.Type.GetType("System.Boolean"))
        VarDataSet.Tables("Startup").Columns.Add("FileLoad", System.Type.GetType("System.Int32"))

        DataRow = VarDataSet.Tables("Startup").NewRow()
        DataRow("DisplayOpeningWindow") = DislayOpeningWindow
        DataRow("FileLoad") = FileLoad

        VarDataSet.Tables("Startup").Rows.Add(DataRow)

        ' Must run before the next line so that TabToSave holds the current Unit,
        ' InputTypeEvCondSat and RefState values.
        ReadClassPreferencesToSaveIntoAFile()
        VarDataSet.Tables.Add(TabToSave.Copy)

        ' WriteSchema stores the column types in the file, so Boolean and Int32 values come back
        ' typed when the file is read.
        VarDataSet.WriteXml(UserApplicationFolder & "\StartupPreferences.xml", XmlWriteMode.WriteSchema)
    End Sub

End Class

''' <summary>
''' Holds one FluidFeatureSTR value, which can only be set through SetProperties.
''' </summary>
Public Class PureFluidFeatureClass

    Private var_FluidFeature As FluidFeatureSTR


    Public ReadOnly Property FluidFeature() As FluidFeatureSTR
        Get
            Return var_FluidFeature
        End Get
    End Property


    Public Sub SetProperties(ByVal FluidFeature As FluidFeatureSTR)
        var_FluidFeature = FluidFeature
    End Sub

End Class

Public Class MixtureFeatureClass
    Private val_TypeRefrigerant As Integer
    Private var_MixtureFeature As FluidFeatureSTR
    Private var_FluidsFeature() As FluidFeatureSTR


    Public ReadOnly Property TypeRefrigerant() As Integer
        Get
            Return val_TypeRefrigerant
        End Get
    End Property

    Public ReadOnly Property MixtureFeature() As FluidFeatureSTR
        Get
            Return var_MixtureFeature
        End Get
    End Property

    Public ReadOnly Property FluidsFeature() As FluidFeatureSTR()
        Get
            Return var_FluidsFeature
        End Get
    End Property


    ''' <summary>
    ''' The FluidsFeature array is stored by reference, so later changes the caller makes to its
    ''' elements are seen through FluidsFeature.
    ''' </summary>
    Public Sub SetProperties(ByVal TypeRefrigerant As Integer, ByVal FluidsFeature() As FluidFeatureSTR, ByVal MixtureFeature As FluidFeatureSTR)
        val_TypeRefrigerant = TypeRefrigerant
        var_FluidsFeature = FluidsFeature
        var_MixtureFeature = MixtureFeature
    End Sub
End Class
