' A Windows Forms user control that puts a toolbar of move, add, delete and save buttons in front
' of an OLE DB data source and keeps bound controls in step with it. Open builds the connection,
' adapter, command builder and a DataSet table named "Recordset", then exposes that table's
' DefaultView as objDataView. Navigation and editing go through the parent form's BindingContext
' manager for that view, so the control must sit on a form and Open must run before the Rs methods
' or BindData. Each move raises OnMoving, which a handler can cancel, may first save pending edits
' through RsUpdate, then changes the position and raises OnMoveComplete. Data errors are caught
' and reported through OnDataError rather than thrown, and the add, delete and save buttons only
' raise events, leaving the host to call RsAddNew, RsDelete or RsUpdate.
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data

<System.AttributeUsage(System.AttributeTargets.All)> _
Public Class DataNavigator

    ''' <summary>
    ''' Sizes the control to its toolbar and sets the defaults: the add, delete and save buttons
    ''' shown, adding, editing and deleting allowed, a case-sensitive StartsWith find, refresh after
    ''' insert and saving on move both on. Empty data objects are created here so that the first
    ''' Open has objects to hand to ReleaseDataObjects, where errors from the still empty adapter
    ''' are skipped.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Το TbrButtons στην αρχή του UserControl
        TbrButtons.Location = New Point(0, 0)

        ' The control's size is pinned to the toolbar's; the Resize handler repeats this, so the
        ' control cannot be stretched beyond its buttons.
        Width = TbrButtons.Width
        Height = TbrButtons.Height
        ' Seeded from the designer width so the CaptionWidth setter's change check compares
        ' against the width the text box really has.
        _CaptionWidth = txtCaption.Width
        ' With AutoSize off the caption box keeps the width set through CaptionWidth instead of
        ' following the length of its text.
        txtCaption.AutoSize = False

        ' These setters act only when the value changes, and the backing fields start False, so
        ' assigning True here does run them: the buttons become visible and the separators are
        ' laid out.
        ShowAddButton = True
        ShowDeleteButton = True
        ShowSaveButton = True
        ' Assigned to the field, not the property, so the setter does not run and the move buttons
        ' keep the enabled state the designer gave them.
        _ButtonsNavigationEnable = True

        ' The backing field starts as Color.Empty, so White differs and the setter does paint the
        ' caption box.
        BackColorCaption = Color.White

        ' These flags are only stored; they reach the view when MakeDataView runs inside Open or
        ' RsRefresh.
        AllowAdd = True
        AllowEdit = True
        AllowDelete = True

        objConnection = New OleDbConnection
        objDataAdapter = New OleDbDataAdapter
        objCommBuilder = New OleDbCommandBuilder
        objDataSet = New DataSet
        objDataView = New DataView
        _FilterText = ""
        _SortText = ""
        _FindTypeForString = FindTypeForStringEnum.StartsWith
        _MatchCaseForString = True
        _PrimaryKeyIncrementalType = PrimaryKeyIncrementalTypeEnum.AutoIncremental
        _RefreshAfterInsert = True
        _AutoUpdateAfterMove = True
        ' The ShowButtonToolTips setter has no change check, so this always pushes False to the
        ' toolbar.
        ShowButtonToolTips = False

        _strAbout = "DataNavigator Ver 1.0 - By Alex Sample"
    End Sub

    ''' <summary>
    ''' Keeps the control exactly the size of the toolbar whenever the designer or a layout tries to
    ''' resize it.
    ''' </summary>
    Private Sub DataNavigator_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Width = TbrButtons.Width
        Height = TbrButtons.Height
    End Sub

    <Category("Appearance"), Description("Το background χρώμα του caption")> _
    Public Property BackColorCaption() As Color
        Get
            Return _BackColorCaption
        End Get

        Set(ByVal Value As Color)
            ' Compared through the getter, so assigning the current colour again does not touch
            ' the text box.
            If Not BackColorCaption.Equals(Value) Then
                _BackColorCaption = Value
                txtCaption.BackColor = Value
            End If
        End Set

    End Property
    Private _BackColorCaption As Color

    <Category("Appearance"), Description("Το κείμενο του DataNavigator control")> _
    Public Property Caption() As String
        Get
            Return _Caption
        End Get

        Set(ByVal Value As String)
            ' VB string comparison treats Nothing as equal to "", so on a new control, whose field
            ' is Nothing, assigning an empty caption changes neither the field nor the text box.
            If Caption <> Value Then
                _Caption = Value
                txtCaption.Text = Value
            End If
        End Set

    End Property
    Private _Caption As String

    <Category("Appearance"), Description("Το πλάτος του κειμένου (Caption) του DataNavigator control")> _
    Public Property CaptionWidth() As Integer
        Get
            Return _CaptionWidth
        End Get
        Set(ByVal Value As Integer)
            ' The width is kept in the field as well as on the text box, so the getter returns the
            ' requested width even if the layout changes the box.
            If CaptionWidth <> Value Then
                _CaptionWidth = Value
                txtCaption.Width = Value
                ' Mono lays the caption out at its text's width; this minimum keeps the one set here.
                txtCaption.TextBox.MinimumSize = New Size(Value, 0)
            End If
        End Set
    End Property
    Private _CaptionWidth As Integer

    <Category("Appearance"), Description("Να δείξει το Add button;")> _
    Public Property ShowAddButton() As Boolean
        Get
            Return _ShowAddButton
        End Get

        Set(ByVal Value As Boolean)
            ' DefineShowingExtrabuttons reads Available, which keeps the state set through Visible
            ' even while the toolbar itself is not yet shown.
            If _ShowAddButton <> Value Then
                _ShowAddButton = Value
                If Value Then
                    BtnAdd.Visible = True
                Else
                    BtnAdd.Visible = False
                End If
                ' Re-evaluates the separators and resets the control's width, because hiding or
                ' showing a button changes the toolbar's width.
                DefineShowingExtrabuttons()
            End If
        End Set

    End Property
    Private _ShowAddButton As Boolean

    <Category("Appearance"), Description("Να δείξει το Delete button;")> _
    Public Property ShowDeleteButton() As Boolean
        Get
            Return _ShowDeleteButton
        End Get

        Set(ByVal Value As Boolean)
            If _ShowDeleteButton <> Value Then
                _ShowDeleteButton = Value
                If Value Then
                    BtnDelete.Visible = True
                Else
                    BtnDelete.Visible = False
                End If
                DefineShowingExtrabuttons()
            End If
        End Set

    End Property
    Private _ShowDeleteButton As Boolean

    <Category("Appearance"), Description("Να δείξει το Save button;")> _
    Public Property ShowSaveButton() As Boolean
        Get
            Return _ShowSaveButton
        End Get

        Set(ByVal Value As Boolean)
            If _ShowSaveButton <> Value Then
                _ShowSaveButton = Value
                If Value Then
                    BtnSave.Visible = True
                Else
                    BtnSave.Visible = False
                End If
                DefineShowingExtrabuttons()
            End If
        End Set

    End Property
    Private _ShowSaveButton As Boolean

    <Category("Appearance"), Description("Να είναι Enabled τα πλήκτρα πλοήγησης;")> _
    Public Property ButtonsNavigationEnable() As Boolean
        Get
            Return _ButtonsNavigationEnable
        End Get
        Set(ByVal Value As Boolean)
            ' Only the four move buttons follow this flag; the add, delete and save buttons keep
            ' their own enabled state.
            If _ButtonsNavigationEnable <> Value Then
                _ButtonsNavigationEnable = Value
                SetButtonEnable(DataNavButtonsEnum.MoveFirst, Value)
                SetButtonEnable(DataNavButtonsEnum.MovePrevious, Value)
                SetButtonEnable(DataNavButtonsEnum.MoveNext, Value)
                SetButtonEnable(DataNavButtonsEnum.MoveLast, Value)
            End If
        End Set
    End Property
    Private _ButtonsNavigationEnable As Boolean

    <Category("Data"), Description("Επιτρέπει ή όχι την εισαγωγή νέων εγγραφών")> _
    Public Property AllowAdd() As Boolean
        Get
            Return _AllowAdd
        End Get

        Set(ByVal Value As Boolean)
            ' Only stored; a view that is already open keeps its old AllowNew until MakeDataView
            ' runs again in Open or RsRefresh.
            If AllowAdd <> Value Then
                _AllowAdd = Value
            End If
        End Set
    End Property
    Private _AllowAdd As Boolean

    <Category("Data"), Description("Επιτρέπει ή όχι την τροποποίηση των εγγραφών")> _
    Public Property AllowEdit() As Boolean
        Get
            Return _AllowEdit
        End Get

        Set(ByVal Value As Boolean)
            ' Like AllowAdd, reaches the view's AllowEdit only at the next MakeDataView.
            If AllowEdit <> Value Then
                _AllowEdit = Value
            End If
        End Set

    End Property
    Private _AllowEdit As Boolean

    <Category("Data"), Description("Επιτρέπει ή όχι την εισαγωγή νέων εγγραφών")> _
    Public Property AllowDelete() As Boolean
        Get
            Return _AllowDelete
        End Get

        Set(ByVal Value As Boolean)
            ' Reaches the view's AllowDelete at the next MakeDataView; with it off, the removal in
            ' RsDelete throws and is reported through OnDataError.
            If AllowDelete <> Value Then
                _AllowDelete = Value
            End If
        End Set
    End Property
    Private _AllowDelete As Boolean

    ''' <summary>
    ''' Holds the last non-blank sort string applied by RsSort; Open builds a new table whose view
    ''' has no sort, but this field keeps the old string.
    ''' </summary>
    <Description("Το αλφαριθμητικό Sort, όπως έχει τεθεί στην RsSort"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(False)> _
    Public ReadOnly Property SortText() As String
        Get
            Return _SortText
        End Get
    End Property
    Private _SortText As String

    ''' <summary>
    ''' Holds the last filter accepted by RsFilter; a filter that throws leaves the previous text
    ''' here, and Open does not reset it.
    ''' </summary>
    <Description("Το αλφαριθμητικό Filter, όπως έχει τεθεί στην RsFilter"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(False)> _
    Public ReadOnly Property FilterText() As String
        Get
            Return _FilterText
        End Get
    End Property
    Private _FilterText As String

    ''' <summary>
    ''' Chooses how CompareString matches string fields in RsFind; fields of other types are always
    ''' compared for equality.
    ''' </summary>
    Public Enum FindTypeForStringEnum
        Equal = 1
        StartsWith = 2
        EndsWith = 3
        Contains = 4
    End Enum

    <Description("O τύπος εύρεσης, για τη μέθοδο RsFind"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(False)> _
    Public Property FindTypeForString() As FindTypeForStringEnum
        Get
            Return _FindTypeForString
        End Get
        Set(ByVal Value As FindTypeForStringEnum)
            ' No check on the value: one outside the enum makes CompareString return False for
            ' every string field, so RsFind then finds nothing by string.
            _FindTypeForString = Value
        End Set
    End Property
    Private _FindTypeForString As FindTypeForStringEnum

    <Description("Ταίριασμα πεζών/κεφαλαίων, για τη μέθοδο RsFind"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(False)> _
    Public Property MatchCaseForString() As Boolean
        Get
            Return _MatchCaseForString
        End Get
        Set(ByVal Value As Boolean)
            _MatchCaseForString = Value
        End Set
    End Property
    Private _MatchCaseForString As Boolean

    Public Enum PrimaryKeyIncrementalTypeEnum
        AutoIncremental = 1
        ManualIncremental = 2
    End Enum
    <Category("Data"), Description("Τύπος Aύξουσας Αρίθμησης για Primary Key"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(True)> _
    Public Property PrimaryKeyIncrementalType() As PrimaryKeyIncrementalTypeEnum
        Get
            Return _PrimaryKeyIncrementalType
        End Get
        Set(ByVal Value As PrimaryKeyIncrementalTypeEnum)
            _PrimaryKeyIncrementalType = Value
        End Set
    End Property
    Private _PrimaryKeyIncrementalType As PrimaryKeyIncrementalTypeEnum

    ''' <summary>
    ''' Read by RsUpdate: after a row added with RsAddNew has been saved, the table is refilled from
    ''' the database so values the database filled in, such as generated keys, show up.
    ''' </summary>
    <Category("Data"), Description("Θα γίνεται επαναδημιουργία του Dataset με τα δεδομένα της Βάσης; "), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(True)> _
    Public Property RefreshAfterInsert() As Boolean
        Get
            Return _RefreshAfterInsert
        End Get
        Set(ByVal Value As Boolean)
            _RefreshAfterInsert = Value
        End Set
    End Property
    Private _RefreshAfterInsert As Boolean

    ''' <summary>
    ''' Read by every move method except RsFind: when True, pending edits on the current row are
    ''' written before the position changes.
    ''' </summary>
    <Category("Data"), Description("Θα γίνεται αυτόματα ενημέρωση της τρέχουσας εγγραφής στη Βάση, πατώντας τα κουμπιά μετακίνησης;"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(True)> _
    Public Property AutoUpdateAfterMove() As Boolean
        Get
            Return _AutoUpdateAfterMove
        End Get
        Set(ByVal Value As Boolean)
            _AutoUpdateAfterMove = Value
        End Set
    End Property
    Private _AutoUpdateAfterMove As Boolean

    <Category("Appearance"), Description("Να δείχνει τα ToolTips στα buttons;")> _
    Public Property ShowButtonToolTips() As Boolean
        Get
            Return _ShowButtonToolTips
        End Get
        Set(ByVal Value As Boolean)
            _ShowButtonToolTips = Value
            ' The toolbar's own setting is what actually shows or hides the tooltips; the field
            ' only feeds the getter.
            TbrButtons.ShowItemToolTips = Value
        End Set
    End Property
    Private _ShowButtonToolTips As Boolean

    ''' <summary>
    ''' Reads the live connection, so after Open it returns the string passed to Open.
    ''' </summary>
    <Category("Data"), Description("Επιστρέφει το αλφαριθμητικό σύνδεσης με τη Βάση"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(False)> _
    Public ReadOnly Property ConnectionString() As String
        Get
            If Not objConnection Is Nothing Then
                Return objConnection.ConnectionString()
            Else
                Return ""
            End If
        End Get
    End Property

    <Category("Data"), Description("Καθορίζει αν έχει αλλαγές (προσθήκες, μεταβολές, διαγραφές) το Dataset"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(False)> _
    Public ReadOnly Property HasChanges() As Boolean
        Get
            ' When objDataSet is Nothing the getter ends without a Return, so VB gives the default
            ' False.
            If Not objDataSet Is Nothing Then
                Return objDataSet.HasChanges()
            End If
        End Get
    End Property

    ''' <summary>
    ''' These public fields are replaced as a set by Open, so references a host takes before Open
    ''' point at the old objects afterwards.
    ''' </summary>
    Public objConnection As OleDbConnection
    Public objDataAdapter As OleDbDataAdapter
    Public objCommBuilder As OleDbCommandBuilder
    Public objDataSet As DataSet
    Public objDataView As DataView

    ''' <summary>
    ''' Reset to False before every OnMoving; because it is passed ByRef, a handler that sets its
    ''' argument to True sets this field, and the calling method then stops without moving.
    ''' </summary>
    Public CancelMove As Boolean

    Private _strAbout As String
    <Category("Appearance"), Description("Περί"), EditorBrowsable(ComponentModel.EditorBrowsableState.Always), Browsable(True)> _
    Public ReadOnly Property About() As String
        Get
            Return _strAbout
        End Get
    End Property
    ''' <summary>
    ''' Set by RsAddNew and cleared by Open, RsRefresh, RsUpdate, RsCancelUpdate and RsDelete;
    ''' RsUpdate uses it to decide whether to refill the table after saving.
    ''' </summary>
    Private _IsAddedNewRecord As Boolean = False

#Region "Events"

    ''' <summary>
    ''' Raised after a move has run, even when the position could not change, such as MoveNext on
    ''' the last row.
    ''' </summary>
    Public Event OnMoveComplete(ByVal sender As Object)
    ''' <summary>
    ''' Raised before each move with the kind of move; setting CancelMove to True stops it.
    ''' </summary>
    Public Event OnMoving(ByVal sender As Object, ByVal Direction As MovingDirectionEnum, ByRef CancelMove As Boolean)
    ''' <summary>
    ''' Carries a Greek message plus the exception text; the data methods report their failures here
    ''' instead of throwing.
    ''' </summary>
    Public Event OnDataError(ByVal sender As Object, ByVal err As String)

    ''' <summary>
    ''' The add, delete and save buttons do no data work themselves; the host decides what to call
    ''' from these events.
    ''' </summary>
    Public Event OnButtonAddClick(ByVal sender As Object)
    Public Event OnButtonDeleteClick(ByVal sender As Object)
    Public Event OnButtonSaveClick(ByVal sender As Object)

#End Region

#Region "TbrButtons Events"
    ''' <summary>
    ''' The four move buttons call the public move methods directly, so they go through the same
    ''' OnMoving, save and OnMoveComplete sequence as code would.
    ''' </summary>
    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        RsMoveFirst()
    End Sub

    Private Sub BtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        RsMovePrevious()
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        RsMoveNext()
    End Sub

    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        RsMoveLast()
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        RaiseEvent OnButtonAddClick(Me)
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        RaiseEvent OnButtonDeleteClick(Me)
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        RaiseEvent OnButtonSaveClick(Me)
    End Sub

#End Region

#Region "Data Handling"

    ''' <summary>
    ''' Replaces any earlier data source completely, then fills the "Recordset" table, builds the
    ''' view and moves to the first row; returns False, after raising OnDataError, if any step
    ''' throws.
    ''' </summary>
    Public Function Open(ByVal strConnectionString As String, ByVal strSelectCommand As String, _
            ByVal CommandType As System.Data.CommandType) As Boolean
        Try
            ' The old connection is closed before ReleaseDataObjects disposes it and the other
            ' objects of the previous source.
            If Not objConnection Is Nothing Then
                objConnection.Close()
            End If
            ReleaseDataObjects()

            objConnection = New OleDbConnection(strConnectionString)
            ' Opened here and left open: an adapter that finds its connection open leaves it open
            ' after Fill, so ExecuteCommand, ExecuteReader and ExecuteScalar without a connection
            ' string reuse it.
            objConnection.Open()

            'Ανοίγουμε το DataAdapter και το γεμίζουμε με δεδομένα
            objDataAdapter = New OleDbDataAdapter
            With objDataAdapter
                .SelectCommand = New OleDbCommand
                .SelectCommand.Connection = objConnection
                .SelectCommand.CommandType = CommandType
                .SelectCommand.CommandText = strSelectCommand
            End With

            'Ανοίγουμε το DataSet και τα δεδομένα από το DataAdapter
            objDataSet = New DataSet
            ' "Recordset" is the table name that RsRefresh, RsUpdate, RsDelete and MakeDataView
            ' all look up.
            objDataAdapter.Fill(objDataSet, "Recordset")

            ' The command builder derives INSERT, UPDATE and DELETE commands from the select for
            ' RsUpdate and RsDelete; it can derive UPDATE and DELETE only when the select returns
            ' a primary key or unique column.
            objCommBuilder = New OleDbCommandBuilder(objDataAdapter)
            objCommBuilder.RefreshSchema()

            'Ανοίγουμε το DataView
            MakeDataView()

            ' A fresh table has no pending new row, so the refresh-after-insert flag starts clear.
            _IsAddedNewRecord = False

            ' Moving to the first row raises OnMoving and OnMoveComplete, and with
            ' AutoUpdateAfterMove it also runs RsUpdate, which finds no changes on freshly loaded
            ' data; if the control has no parent form that move fails and is reported, yet Open
            ' still returns True.
            If Not RsEmpty() Then
                RsMoveFirst()
            End If

            Return True

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να ανοίξω τη σύνδεση με τη Βάση." + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the connection and disposes the data objects; the public fields still hold the
    ''' disposed objects, so Open has to run again before the Rs methods are used.
    ''' </summary>
    Public Function Close() As Boolean
        Try
            If Not objConnection Is Nothing Then
                objConnection.Close()
            End If
            ReleaseDataObjects()

            Return True
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να κλείσω τη σύνδεση με τη Βάση." + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reloads the rows into the same table object, so its DefaultView, with its sort and filter,
    ''' survives and MakeDataView hands back the same view.
    ''' </summary>
    Public Sub RsRefresh()
        Try
            ' Clear drops every row, including rows with unsaved changes, so anything not yet
            ' written by RsUpdate is lost.
            objDataSet.Clear()
            objDataAdapter.Fill(objDataSet, "Recordset")
            If Not objDataView Is Nothing Then
                objDataView = Nothing
            End If
            MakeDataView()
            _IsAddedNewRecord = False
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να κάνω την ανανέωση των εγγραφών." + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Looks at the row at the current position: IsNew while a row added by RsAddNew has not been
    ''' ended, IsEdit while an edit is open on it; an empty view counts as Normal.
    ''' </summary>
    Public Function RsMode() As EnumRsMode
        If RsEmpty() Then
            Return EnumRsMode.Normal
        Else
            If objDataView.Item(RsPosition()).IsNew Then
                Return EnumRsMode.AddNew
            ElseIf objDataView.Item(RsPosition()).IsEdit() Then
                Return EnumRsMode.Edit
            Else
                Return EnumRsMode.Normal
            End If
        End If
    End Function

    ''' <summary>
    ''' On an exception the error is reported and the function ends without a Return, so it yields
    ''' the default False.
    ''' </summary>
    Public Function RsEmpty() As Boolean
        Try
            If objDataView.Count() > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να μετρήσω τις εγγραφές" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Function

    ''' <summary>
    ''' Reads the position from the parent form's manager for objDataView, the same manager the
    ''' bound controls use; it is -1 when the view has no rows and it throws when the control has no
    ''' parent form.
    ''' </summary>
    Public Function RsPosition() As Integer
        RsPosition = Me.ParentForm.BindingContext.Item(objDataView).Position()
    End Function

    '###############################################################################
    Public Function RsCount() As Integer
        Try
            Return objDataView.Count
        Catch
            Return 0
        End Try
    End Function

    '###############################################################################

    Public Function RsFind(ByVal ParamArray strSearchFieldsAndValues() As Object) As Boolean

        Dim strSearchFields() As Object
        Dim strSearchValues() As Object
        Dim intRecPos As Integer
        Dim i As Integer
        Dim boolAllEqual As Boolean
        Dim strValueToSearch As Object
        Dim intCurPos As Integer
        Dim boolFields_OK As Boolean
        Dim boolFound_OK As Boolean

        Dim intFieldsCount As Integer = 0
        Dim j As Integer = -1

        Try
            For Each strValueToSearch In strSearchFieldsAndValues
                intFieldsCount = intFieldsCount + 1
                ' Odd counts (1st, 3rd, ...) are field names and grow strSearchFields; even counts
                ' are values stored at the same index j, so each value lines up with the name
                ' before it.
                If intFieldsCount Mod 2 <> 0 Then
                    'Fieldnames
                    j = j + 1
                    ReDim Preserve strSearchFields(j)
                    strSearchFields(j) = strValueToSearch
                Else
                    'Field Values
                    ReDim Preserve strSearchValues(j)
                    strSearchValues(j) = strValueToSearch
                End If
            Next

            ' A second view over the same table with the same filter and sort has its rows in the
            ' same order as objDataView, so an index found here is also the row's index there, and
            ' scanning it leaves the bound position alone.
            Using DtViewCloned As New DataView(objDataView.Table())
                With DtViewCloned
                    .RowFilter = objDataView.RowFilter
                    .Sort = objDataView.Sort
                End With

                boolAllEqual = False
                ' The scan view gets its own manager in the form's BindingContext; its position
                ' setter clamps -1 to 0 when there are rows, so the walk starts on the first row.
                Me.ParentForm.BindingContext.Item(DtViewCloned).Position() = -1

                For intRecPos = 0 To DtViewCloned.Count() - 1
                    ' The row index is read back from the manager, which the loop advances by one
                    ' on each pass, so it runs alongside intRecPos.
                    intCurPos = Me.ParentForm.BindingContext.Item(DtViewCloned).Position()

                    boolFields_OK = True
                    boolFound_OK = False

                    ' Fields are checked in the given order and combined with And; a DBNull field
                    ' fails the row at once. String fields go through CompareString, using the
                    ' find type and case setting, while other types use late-bound VB equality and
                    ' so VB's conversion rules.
                    For i = 0 To j
                        If DtViewCloned.Item(intCurPos).Item(strSearchFields(i)) IsNot DBNull.Value Then
                            boolFound_OK = True
                            If DtViewCloned.Item(intCurPos).Item(strSearchFields(i)).GetType().ToString() = "System.String" Then
                                boolFields_OK = boolFields_OK And CompareString(DtViewCloned.Item(intCurPos).Item(strSearchFields(i)), strSearchValues(i))
                            Else
                                boolFields_OK = boolFields_OK And (DtViewCloned.Item(intCurPos).Item(strSearchFields(i)) = strSearchValues(i))
                            End If
                        Else
                            boolFields_OK = False
                            Exit For
                        End If
                    Next i

                    ' On a match OnMoving is raised with FindRec; a handler that cancels still
                    ' gets True back, but the bound position is not set and OnMoveComplete is not
                    ' raised. RsFind never calls RsUpdate, so pending edits on the old row are not
                    ' saved before the position is copied over.
                    If boolFields_OK And boolFound_OK Then
                        CancelMove = False
                        RaiseEvent OnMoving(Me, MovingDirectionEnum.FindRec, CancelMove)
                        If CancelMove Then
                            Return True
                        End If

                        'Έστω και την τελευταία φορά που θα βρεθεί η εγγραφή, 
                        'θα πρέπει το result set να είναι στην εγγραφή αυτή
                        Me.ParentForm.BindingContext.Item(objDataView).Position() = Me.ParentForm.BindingContext.Item(DtViewCloned).Position()
                        boolAllEqual = True
                        Exit For
                    End If
                    ' Advances the scan view's manager so the next pass reads the next row.
                    Me.ParentForm.BindingContext.Item(DtViewCloned).Position() += 1
                Next intRecPos

                If boolAllEqual Then
                    RaiseEvent OnMoveComplete(Me)
                End If

                ' False when no row matched; in that case neither the bound position nor any event
                ' has changed.
                Return boolAllEqual
            End Using

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να βρω την εγγραφή." + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return False
        End Try

    End Function

    '###############################################################################

    'Ταξινομεί τους κωδικούς βάσης
    Public Function RsSort(ByVal ParamArray strKeyFields() As String) As Boolean
        ' Joins the field names with commas into one DataView sort string, e.g. RsSort("Surname",
        ' "Age DESC") gives "Surname,Age DESC".
        Dim strKeyField As String = ""
        Dim strSortStatement As String = ""

        Try
            For Each strKeyField In strKeyFields
                strSortStatement = IIf(strSortStatement = "", strKeyField, strSortStatement + "," + strKeyField)
            Next

            ' With no names, or only blanks, the current sort and SortText are kept and True is
            ' still returned.
            If strSortStatement.Trim.Length > 0 Then
                objDataView.Sort = strSortStatement
                _SortText = strSortStatement
            End If
            Return True

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να ταξινομήσω τις εγγραφές" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return False
        End Try
    End Function

    '###############################################################################    

    ' Φιλτράρει εγγραφές με Expression
    Public Function RsFilter(ByVal strFilter As String) As Boolean
        Try
            'Το τρέχον record δεν αλλάζει! 
            'Επί της ουσίας όμως έιμαι positioned σε άλλο από το αναμενόμενο!
            ' Mono's binding manager keeps a position past the filtered rows, where Windows moves it
            ' to the last of them (none: -1); with the binding suspended, Mono moves it so too, and
            ' Refresh then shows the row there in the bound controls.
            With CType(ParentForm.BindingContext.Item(objDataView), CurrencyManager)
                .SuspendBinding()
                Try
                    ' An empty string clears the filter. An invalid expression throws here;
                    ' Finally still resumes binding, FilterText keeps its old value and the method
                    ' returns False.
                    objDataView.RowFilter() = strFilter
                Finally
                    .ResumeBinding()
                End Try
                .Refresh()
            End With
            _FilterText = strFilter
            Return True
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να φιλτράρω τις εγγραφές" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return False
        End Try
    End Function

    '###############################################################################

    ' Μετακίνηση στην συγκεκριμμένη εγγραφή
    Public Function RsGotoRecord(ByVal NewPosition As Integer) As Boolean
        ' OnMoving is raised before the position is checked, so even a negative position can be
        ' cancelled. A negative position then does nothing, raises no OnMoveComplete and still
        ' returns True; a position past the end is clamped by the manager, e.g. 25 on a view of 10
        ' rows lands on row 9.
        Try
            CancelMove = False
            RaiseEvent OnMoving(Me, MovingDirectionEnum.GotoRec, CancelMove)
            If CancelMove Then
                Return False
            End If

            If NewPosition >= 0 Then
                If AutoUpdateAfterMove Then
                    ' RsUpdate reports its own failures and does not throw, so the move goes ahead
                    ' even when saving failed.
                    RsUpdate()
                End If
                If Not RsEmpty() Then
                    ParentForm.BindingContext.Item(objDataView).Position() = NewPosition
                End If
                RaiseEvent OnMoveComplete(Me)
            End If
            Return True
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να μεταβώ στη θέση " & NewPosition & ControlChars.NewLine & ControlChars.NewLine & ex.Message())
            Return False
        End Try
    End Function

    '###############################################################################

    Public Sub RsMoveNext()
        ' Order matters: OnMoving may cancel before anything is saved, then pending edits are
        ' written, then the position moves. On the last row the manager keeps the position where
        ' it is, yet OnMoveComplete is still raised.
        Try

            CancelMove = False
            RaiseEvent OnMoving(Me, MovingDirectionEnum.NextRec, CancelMove)
            If CancelMove Then
                Exit Sub
            End If

            If AutoUpdateAfterMove Then
                RsUpdate()
            End If
            If Not RsEmpty() Then
                ParentForm.BindingContext.Item(objDataView).Position() += 1
            End If
            RaiseEvent OnMoveComplete(Me)

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να μεταβώ στην επόμενη εγγραφή " + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RsMoveNext; on the first row the manager keeps the position at 0.
    ''' </summary>
    Public Sub RsMovePrevious()
        Try
            CancelMove = False
            RaiseEvent OnMoving(Me, MovingDirectionEnum.PreviousRec, CancelMove)
            If CancelMove Then
                Exit Sub
            End If

            If AutoUpdateAfterMove Then
                RsUpdate()
            End If
            If Not RsEmpty() Then
                ParentForm.BindingContext.Item(objDataView).Position() -= 1
            End If
            RaiseEvent OnMoveComplete(Me)

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να μεταβώ στην προηγούμενη εγγραφή " + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as the other moves with an absolute target of 0.
    ''' </summary>
    Public Sub RsMoveFirst()

        Try
            CancelMove = False
            RaiseEvent OnMoving(Me, MovingDirectionEnum.FirstRec, CancelMove)
            If CancelMove Then
                Exit Sub
            End If

            If AutoUpdateAfterMove Then
                RsUpdate()
            End If
            If Not RsEmpty() Then
                ParentForm.BindingContext.Item(objDataView).Position() = 0
            End If
            RaiseEvent OnMoveComplete(Me)

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να μεταβώ στην πρώτη εγγραφή " + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Targets RsCount() - 1, the last row the filtered view shows, e.g. 7 visible rows give
    ''' position 6.
    ''' </summary>
    Public Sub RsMoveLast()
        Try

            CancelMove = False
            RaiseEvent OnMoving(Me, MovingDirectionEnum.LastRec, CancelMove)
            If CancelMove Then
                Exit Sub
            End If

            If AutoUpdateAfterMove Then
                RsUpdate()
            End If
            If Not RsEmpty() Then
                ParentForm.BindingContext.Item(objDataView).Position() = RsCount() - 1
            End If
            RaiseEvent OnMoveComplete(Me)

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να μεταβώ στην τελευταία εγγραφή " + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Sorts an unfiltered view of the whole table ascending by the field and reads its last row;
    ''' DBNull sorts first, so with 3, 7 and null the result is 7. Returns 0 when the bound,
    ''' filtered view is empty, even if the table holds rows, and -1 after OnDataError if the value
    ''' cannot become a Long, as when every value is null.
    ''' </summary>
    Public Function RsGetMaxValue(ByVal strFieldName As String) As Long
        If objDataView.Count() = 0 Then
            Return 0
        End If

        Try
            Using DtViewCloned As New DataView(objDataSet.Tables(0))
                With DtViewCloned
                    .Sort() = strFieldName
                    Return CType(DtViewCloned.Item(DtViewCloned.Count() - 1).Item(strFieldName), Long)
                End With
            End Using
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να βρώ τη μέγιστη καταχωρημένη τιμή του πεδίου " + strFieldName + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns each distinct non-null value of the field that occurs in more than one row of the
    ''' whole, unfiltered table, in order of first appearance, e.g. 1, 2, 1, 3, 2 gives {1, 2};
    ''' returns Nothing when there are none, or when the bound, filtered view is empty.
    ''' </summary>
    Public Function RsFindDuplicates(ByVal FieldName As String) As Object()
        If objDataView.Count() = 0 Then
            Return Nothing
        End If
        Try
            Using DtViewCloned As DataView = New DataView(objDataSet.Tables(0))
                With DtViewCloned

                    Dim intRecPos As Integer
                    Dim intRecPos2 As Integer
                    Dim strValue As Object
                    Dim strValue2 As Object
                    Dim strDuplicates() As Object
                    Dim lngTotalRecords As Integer
                    Dim boolIsValueFound As Boolean
                    Dim lngRecordsOK As Integer

                    lngTotalRecords = .Count()
                    ' -1 means no duplicate found yet; it is also the last index of strDuplicates,
                    ' which stays Nothing until the first duplicate is added.
                    lngRecordsOK = -1

                    For intRecPos = 0 To (lngTotalRecords - 1)
                        strValue = .Item(intRecPos).Item(FieldName)

                        If Not (strValue Is System.DBNull.Value) Then

                            boolIsValueFound = False

                            ' A value already recorded is skipped, so the inner comparison runs
                            ' only for values not yet known to be duplicates.
                            If lngRecordsOK > -1 Then
                                If Array.IndexOf(strDuplicates, strValue) >= 0 Then
                                    boolIsValueFound = True
                                End If
                            End If

                            'Αν ήδη έχει βρεθεί η τιμή συνεχίζουμε...
                            If Not (boolIsValueFound) Then
                                ' Compares the value with every other row using late-bound VB
                                ' equality; a match means the value occurs at least twice.
                                For intRecPos2 = 0 To (lngTotalRecords - 1)
                                    If intRecPos <> intRecPos2 Then
                                        strValue2 = .Item(intRecPos2).Item(FieldName)

                                        If Not (strValue2 Is System.DBNull.Value) Then
                                            If strValue2 = strValue Then
                                                boolIsValueFound = False
                                                ' Checked again here because one outer value can
                                                ' match several rows, e.g. three rows holding 1, and
                                                ' each match would otherwise add 1 again.
                                                If lngRecordsOK > -1 Then
                                                    If Array.IndexOf(strDuplicates, strValue) >= 0 Then
                                                        boolIsValueFound = True
                                                    End If
                                                End If

                                                If Not boolIsValueFound Then
                                                    lngRecordsOK = lngRecordsOK + 1
                                                    ReDim Preserve strDuplicates(lngRecordsOK)
                                                    strDuplicates(lngRecordsOK) = strValue
                                                End If
                                            End If
                                        End If
                                    End If
                                Next intRecPos2
                            End If
                        End If
                    Next intRecPos

                    If lngRecordsOK > -1 Then
                        Return strDuplicates
                    Else
                        Return Nothing
                    End If

                End With
            End Using
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να βρώ διπλές τιμές για το πεδίο : " + FieldName + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each BindData overload clears the control's bindings before adding one, so a control holds
    ''' only the binding given here; the field overloads bind to objDataView, which Open replaces,
    ''' so they must be called after Open.
    ''' </summary>
    Public Sub BindData(ByRef txtbox As System.Windows.Forms.TextBox, ByVal objBinding As System.Windows.Forms.Binding)
        Try
            txtbox.DataBindings.Clear()
            txtbox.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το TextBox: " + txtbox.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef txtbox As System.Windows.Forms.TextBox, ByVal strField As String)
        Try
            txtbox.DataBindings.Clear()
            ' Binding to objDataView, the source the navigation methods use, gives the text box
            ' the same manager from the form's BindingContext, so it follows every move.
            txtbox.DataBindings.Add("text", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το TextBox: " + txtbox.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef cboBox As System.Windows.Forms.ComboBox, ByVal objBinding As System.Windows.Forms.Binding)
        Try
            cboBox.DataBindings.Clear()
            cboBox.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το ComboBox: " + cboBox.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef cboBox As System.Windows.Forms.ComboBox, ByVal strField As String)
        Try
            cboBox.DataBindings.Clear()
            ' Binds the field to the combo box's SelectedValue, so the field's value selects the
            ' matching item and a new selection writes back.
            cboBox.DataBindings.Add("SelectedValue", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το ComboBox: " + cboBox.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef LstBox As System.Windows.Forms.ListBox, ByVal objBinding As Binding)
        Try
            LstBox.DataBindings.Clear()
            LstBox.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το ListBox: " + LstBox.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef LstBox As System.Windows.Forms.ListBox, ByVal strField As String)
        Try
            LstBox.DataBindings.Clear()
            ' Like the combo box overload: the field drives SelectedValue.
            LstBox.DataBindings.Add("SelectedValue", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το Listbox: " + LstBox.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef ChkLstBox As System.Windows.Forms.CheckedListBox, ByVal objBinding As Binding)
        Try
            ChkLstBox.DataBindings.Clear()
            ChkLstBox.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το CheckedListBox: " + ChkLstBox.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef ChkLstBox As System.Windows.Forms.CheckedListBox, ByVal strField As String)
        Try
            ChkLstBox.DataBindings.Clear()
            ' The checked list box is bound through SelectedValue as well, not through its checked
            ' items.
            ChkLstBox.DataBindings.Add("SelectedValue", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το CheckedListbox: " + ChkLstBox.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef ChkBox As System.Windows.Forms.CheckBox, ByVal objBinding As Binding)
        Try
            ChkBox.DataBindings.Clear()
            ChkBox.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το CheckBox: " + ChkBox.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef ChkBox As System.Windows.Forms.CheckBox, ByVal strField As String)
        Try
            ChkBox.DataBindings.Clear()
            ' Binds the field to Checked, so the field has to convert to a Boolean.
            ChkBox.DataBindings.Add("Checked", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το Checkbox: " + ChkBox.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef RdButton As System.Windows.Forms.RadioButton, ByVal objBinding As Binding)
        Try
            RdButton.DataBindings.Clear()
            RdButton.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το RadioButton: " + RdButton.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef RdButton As System.Windows.Forms.RadioButton, ByVal strField As String)
        Try
            RdButton.DataBindings.Clear()
            ' As with the check box, the field drives Checked.
            RdButton.DataBindings.Add("Checked", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το RadioButton: " + RdButton.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef picBox As System.Windows.Forms.PictureBox, ByVal objBinding As Binding)
        Try
            picBox.DataBindings.Clear()
            picBox.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το PictureBox: " + picBox.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef Picbox As System.Windows.Forms.PictureBox, ByVal strField As String)
        Try
            Picbox.DataBindings.Clear()
            ' Binds the field to Image, so the field has to supply a value the binding can turn
            ' into an Image.
            Picbox.DataBindings.Add("Image", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το PictureBox: " + Picbox.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef DtTimePicker As System.Windows.Forms.DateTimePicker, ByVal objBinding As Binding)
        Try
            DtTimePicker.DataBindings.Clear()
            DtTimePicker.DataBindings.Add(objBinding)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το DateTimePicker: " + DtTimePicker.Name + " με το binding" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    Public Sub BindData(ByRef DtTimePicker As System.Windows.Forms.DateTimePicker, ByVal strField As String)
        Try
            DtTimePicker.DataBindings.Clear()
            ' Binds to Value, so a DBNull or non-date field will not convert cleanly.
            DtTimePicker.DataBindings.Add("Value", objDataView, strField)
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να συνδέσω το DateTimePicker: " + DtTimePicker.Name + " με το πεδίο " + strField + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Raises OnMoving with AddNewRec, then has the manager add a row to the view and move to it;
    ''' no OnMoveComplete is raised and nothing is saved until RsUpdate. With AllowAdd off the view
    ''' refuses the row and the error goes to OnDataError.
    ''' </summary>
    Public Function RsAddNew() As Boolean
        Try
            CancelMove = False
            RaiseEvent OnMoving(Me, MovingDirectionEnum.AddNewRec, CancelMove)
            If CancelMove Then
                Return False
            End If

            ParentForm.BindingContext.Item(objDataView).AddNew()
            _IsAddedNewRecord = True
            Return True
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να προσθέσω νέα εγγραφή" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return False
        End Try
    End Function

    Public Sub RsUpdate()
        Try
            ' Pending values from the bound controls are pushed into the current row first.
            ' Without this, HasChanges may not see the edit and nothing is written. Mono's
            ' EndCurrentEdit does not pull them, so the control that has the focus, not yet
            ' validated, writes its value.
            With Me.ParentForm.BindingContext.Item(objDataView)
                For Each objBinding As Binding In .Bindings
                    If objBinding.Control.Focused Then objBinding.WriteValue()
                Next
                ' EndCurrentEdit commits the current row's edit, or the row added by RsAddNew,
                ' into the table, where HasChanges can see it.
                .EndCurrentEdit()
            End With

            ' Update sends every pending insert, update and delete in the table through the
            ' builder's commands, then AcceptChanges marks them saved; if Update throws,
            ' AcceptChanges is skipped, the changes stay pending and the new-record flag stays
            ' set.
            If objDataSet.HasChanges() Then
                objDataAdapter.Update(objDataSet, "Recordset")
                objDataSet.AcceptChanges()
            End If

            ' The refill runs only after a row added through RsAddNew, so values the database
            ' produced for it appear without refilling after every plain edit.
            If RefreshAfterInsert And _IsAddedNewRecord Then
                RsRefresh()
            End If

            _IsAddedNewRecord = False

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να αποθηκεύσω τις αλλαγές στη Βάση" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Discards the pending edit on the current row; a row added by RsAddNew and not yet ended is
    ''' removed. Rows already ended but not saved keep their changes.
    ''' </summary>
    Public Sub RsCancelUpdate()
        Try
            Me.ParentForm.BindingContext.Item(objDataView).CancelCurrentEdit()
            _IsAddedNewRecord = False
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να κάνω ακύρωση των αλλαγών" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the moves, raises no OnMoving and writes at once whatever AutoUpdateAfterMove says;
    ''' Update also sends every other pending change in the table. On an empty view the position is
    ''' -1, the removal throws and OnDataError is raised.
    ''' </summary>
    Public Sub RsDelete()
        Try
            With ParentForm.BindingContext.Item(objDataView)
                .RemoveAt(RsPosition())
            End With
            objDataAdapter.Update(objDataSet, "Recordset")
            objDataSet.AcceptChanges()

            _IsAddedNewRecord = False

            RaiseEvent OnMoveComplete(Me)

        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να διαγράψω την εγγραφή" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
        End Try

    End Sub

    'Εγμηνεία του RecordsAffected: Το πλήθος των εγγραφών που άλλαξαν με την εκτέλεση του Query
    Public Function ExecuteCommand(ByVal strCommand As String, ByVal strConnectionString As String) As Integer
        ' Opens a separate connection only for this command and disposes it with the Using blocks;
        ' returns the affected row count, or 0 after OnDataError, which a caller cannot tell apart
        ' from a command that changed nothing.
        Try
            Using objMiniConnection As OleDbConnection = New OleDbConnection
                objMiniConnection.ConnectionString() = strConnectionString
                objMiniConnection.Open()
                Using objMiniCommand As OleDbCommand = New OleDbCommand(strCommand, objMiniConnection)
                    Return objMiniCommand.ExecuteNonQuery
                End Using
            End Using
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να εκτελέσω το ερώτημα." + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return 0
        End Try
    End Function

    Public Function ExecuteCommand(ByVal strCommand As String) As Integer
        Try
            ' Runs on the connection from Open, reopening it if it was closed.
            If Not (objConnection Is Nothing) Then
                If objConnection.State = ConnectionState.Closed Then
                    objConnection.Open()
                End If
                Using objTempCommand As OleDbCommand = New OleDbCommand(strCommand, objConnection)
                    Return objTempCommand.ExecuteNonQuery()
                End Using
            End If
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να εκτελέσω το ερώτημα." + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' CloseConnection ties the new connection's life to the reader, so the caller must close the
    ''' returned reader to release it.
    ''' </summary>
    Public Function ExecuteReader(ByVal strSQL As String, ByVal strConnectionString As String) As OleDbDataReader
        Dim objMiniConnection As OleDbConnection = New OleDbConnection
        Try
            objMiniConnection.ConnectionString() = strConnectionString
            objMiniConnection.Open()
            Dim objMiniCommand As OleDbCommand = New OleDbCommand(strSQL, objMiniConnection)
            Return objMiniCommand.ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            ' Without a reader nothing else closes the connection.
            objMiniConnection.Dispose()
            RaiseEvent OnDataError(Me, "Δεν μπορώ να δημιουργήσω το DataReader" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The reader runs on the control's own connection, which this method leaves open; the caller
    ''' closes the reader.
    ''' </summary>
    Public Function ExecuteReader(ByVal strSQL As String) As OleDbDataReader
        Try
            If Not (objConnection Is Nothing) Then
                If objConnection.State = ConnectionState.Closed Then
                    objConnection.Open()
                End If
                Using objTempCommand As OleDbCommand = New OleDbCommand(strSQL, objConnection)
                    Return objTempCommand.ExecuteReader
                End Using
            End If
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να επιστρέψω το DataReader" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, Nothing when the query yields no rows, DBNull for
    ''' a null value, and Nothing after OnDataError.
    ''' </summary>
    Public Function ExecuteScalar(ByVal strAggregateSQL As String, ByVal strConnectionString As String) As Object
        Try
            Using objMiniConnection As OleDbConnection = New OleDbConnection
                objMiniConnection.ConnectionString() = strConnectionString
                objMiniConnection.Open()
                Using objMiniCommand As OleDbCommand = New OleDbCommand(strAggregateSQL, objMiniConnection)
                    'Εκτελεί ένα Query και επιστρέφει την πρώτη τιμή της πρώτης στήλης
                    Return objMiniCommand.ExecuteScalar
                End Using
            End Using
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να εκτελέσω το ερώτημα" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same as the overload above, but on the connection from Open, reopened if closed.
    ''' </summary>
    Public Function ExecuteScalar(ByVal strAggregateSQL As String) As Object
        Try
            If Not (objConnection Is Nothing) Then
                If objConnection.State = ConnectionState.Closed Then
                    objConnection.Open()
                End If
                Using objTempCommand As OleDbCommand = New OleDbCommand(strAggregateSQL, objConnection)
                    Return objTempCommand.ExecuteScalar
                End Using
            End If
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να εκτελέσω το ερώτημα" + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Passed to OnMoving so a handler can tell which method is about to move the position.
    ''' </summary>
    Public Enum MovingDirectionEnum
        FirstRec
        PreviousRec
        NextRec
        LastRec
        GotoRec
        FindRec
        AddNewRec
    End Enum

#End Region

#Region "Other"

    ''' <summary>
    ''' The result of RsMode for the current row.
    ''' </summary>
    Public Enum EnumRsMode
        Normal
        AddNew
        Edit
    End Enum

    Public Enum DataNavButtonsEnum
        MoveFirst
        MovePrevious
        MoveNext
        MoveLast
        Add
        Delete
        Save
    End Enum

    ''' <summary>
    ''' Enables or disables one toolbar button; a value outside the enum matches no case and changes
    ''' nothing.
    ''' </summary>
    Public Sub SetButtonEnable(ByVal whatButton As DataNavButtonsEnum, ByVal Enable As Boolean)

        Select Case whatButton
            Case DataNavButtonsEnum.MoveFirst      'Πρώτη εγγραφή
                BtnFirst.Enabled = Enable

            Case DataNavButtonsEnum.MovePrevious  'Προηγούμενη εγγραφή
                BtnPrevious.Enabled = Enable

            Case DataNavButtonsEnum.MoveNext      'Επόμενη εγγραφή
                BtnNext.Enabled = Enable

            Case DataNavButtonsEnum.MoveLast      'Τελευταία εγγραφή
                BtnLast.Enabled = Enable

            Case DataNavButtonsEnum.Add
                BtnAdd.Enabled = Enable

            Case DataNavButtonsEnum.Delete
                BtnDelete.Enabled = Enable

            Case DataNavButtonsEnum.Save
                BtnSave.Enabled = Enable

        End Select
    End Sub

    ''' <summary>
    ''' Uses the table's DefaultView rather than a new view, so repeated calls for the same table
    ''' return one object and keep its sort and filter; the Allow flags are applied on each call.
    ''' </summary>
    Private Function MakeDataView() As Boolean
        Try
            objDataView = objDataSet.Tables("Recordset").DefaultView
            objDataView.AllowNew = AllowAdd
            objDataView.AllowEdit = AllowEdit
            objDataView.AllowDelete = AllowDelete
            Return True
        Catch ex As Exception
            RaiseEvent OnDataError(Me, "Δεν μπορώ να δημιουργήσω το DataView." + ControlChars.NewLine + ControlChars.NewLine + ex.Message())
            Return False
        End Try
    End Function

    Private Sub ReleaseDataObjects()
        ' Keeps going past any member that is Nothing, already disposed or fails, such as the
        ' placeholder adapter with no select command, so the rest are still disposed.
        On Error Resume Next
        objDataView.Dispose()
        objDataAdapter.SelectCommand.Dispose()
        objCommBuilder.Dispose()
        objDataAdapter.Dispose()
        objDataSet.Dispose()
        objConnection.Dispose()
    End Sub

    '###############################################################################

    'Στη φόρμα αυτή υλοποιούμε το control πλοήγησης.
    'Δε γνωρίζουμε με ποιά ονόματα πεδίων δουλεύουμε στη φόρμα.
    'Ο χρήστης μπορεί να επιλέξει τύπο εύρεσης (StartsWith, EndsWith)
    'και να πει αν λαμβάνονται ή όχι τα κεφαλία (Matchcase).
    Private Function CompareString(ByVal strFieldValue As String, ByVal strValue As String) As Boolean
        Try
            Dim strTempFieldValueForCompare As String
            Dim strTempValueToSearch As String

            If _MatchCaseForString Then
                strTempFieldValueForCompare = strFieldValue
                strTempValueToSearch = strValue
            Else
                strTempFieldValueForCompare = strFieldValue.ToUpper()
                strTempValueToSearch = strValue.ToUpper()
            End If

            Select Case _FindTypeForString
                Case FindTypeForStringEnum.Equal
                    Return (strTempFieldValueForCompare = strTempValueToSearch)

                Case FindTypeForStringEnum.StartsWith
                    Return (strTempFieldValueForCompare.StartsWith(strTempValueToSearch))

                Case FindTypeForStringEnum.EndsWith
                    Return (strTempFieldValueForCompare.EndsWith(strTempValueToSearch))

                Case FindTypeForStringEnum.Contains
                    ' InStr returns the 1-based position of the value or 0 when it is absent; an
                    ' empty value is found at position 1 and so matches, as it does for StartsWith
                    ' and EndsWith.
                    Return InStr(1, strTempFieldValueForCompare, strTempValueToSearch, CompareMethod.Binary) <> 0
            End Select

        Catch
            Return False
        End Try
    End Function

    '######################################################################################

    Private Sub DefineShowingExtrabuttons()
        ' The second separator is shown only with the Save button, the main one only while Add or
        ' Delete is available; the width is then reset because the toolbar has grown or shrunk.
        If Not BtnSave.Available Then
            TbrSeparator2.Visible = False
        Else
            TbrSeparator2.Visible = True
        End If

        If Not BtnDelete.Available And Not BtnAdd.Available Then
            tbrSeparatorMain.Visible = False
        Else
            tbrSeparatorMain.Visible = True
        End If
        Width = TbrButtons.Width
    End Sub

#End Region

#Region "hide"

    ''' <summary>
    ''' Hides AutoSize from the designer and IntelliSense while passing every read and write to the
    ''' base control.
    ''' </summary>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Never), Browsable(False)> _
    Overloads Property AutoSize() As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal Value As Boolean)
            MyBase.AutoSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Taken and returned as Integer and cast to the AutoSizeMode enum on the way to the base
    ''' control, so values outside that enum are passed through as they are.
    ''' </summary>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Never), Browsable(False)> _
    Overloads Property AutoSizeMode() As Integer
        Get
            Return MyBase.AutoSizeMode
        End Get
        Set(ByVal Value As Integer)
            MyBase.AutoSizeMode = CType(Value, Windows.Forms.AutoSizeMode)
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base event, so it is hidden from the designer and IntelliSense for this control.
    ''' </summary>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Never), Browsable(False)> _
    Public Shadows Event AutoSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

End Class 'DataNavigator
