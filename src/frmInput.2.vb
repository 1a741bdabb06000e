Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

#Region "Definizione delle variabili"
    ' Dichiaro una variabile che mi serve a capire se sto leggendo un file o meno'
    Private FlagRadingASavedFile As Boolean = False
    ' Dichiaro una variabile di tipo string[] che conterrà il nome dei 3 fluidi selezionati dall'utente
    Private SelectedFluidName(2) As String
    ' Dichivaro una variabile che mi serve a capire se è necessario aggiornare le linee delle URL delle Combobox
    Private FlagLetTabPageChange As Boolean = True

    ' Creo un istanza della classe che mi conterrà le caratterische del mio fluido puro
    Public PureFluidFeatureLocalIstance As New PureFluidFeatureClass

    ' Creo un istanza della classe che mi conterrà le caratterische del mio miscuglio 
    Public MixtureFeatureLocalIstance As New MixtureFeatureClass

    ' Creo un istanza della classe che mi conterrà le condizioni al contorno
    Public BordConditionsLocalIstance As New BordConditionFormInputClass

    ' Dichiaro una variabile DTSET che conterrà la tabella con tutte l'unità di misura 
    Private DataSetUnit As New DataSet

    ' Stringa di formattazione dell'efficienza
    Private FormatEfficiencyStrings As String = "{0:N2}"

#End Region

    ''' <summary>
    ''' The field initializers for the feature instances and the unit DataSet run before this body,
    ''' so they exist before any control is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose, not from the finalizer, and are
            ' Nothing when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose sits in Finally so the base form still frees its window and controls
            ' even if disposing the components container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
