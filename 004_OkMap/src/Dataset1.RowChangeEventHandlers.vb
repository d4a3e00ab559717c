Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Device.Location


Partial Public Class Dataset1
    Inherits DataSet

    Partial Public Class MapsServersRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Private and without a setter, so code outside the class can only read the changed row
        ''' through Row and can never replace it.
        ''' </summary>
        Private eventRow As MapsServersRow
        ''' <summary>
        ''' Holds the System.Data.DataRowAction reported with the change. That enum is marked Flags,
        ''' so read it as a set of members rather than assuming exactly one.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' A plain field read with no null check. If the event was raised with Nothing as the row,
        ''' handlers get Nothing back and must test for it before touching any column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As MapsServersRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' When this reports Delete, reading a column of Row in its Current version throws
        ''' DeletedRowInaccessibleException. Read such values with DataRowVersion.Original instead.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class GpxsRowChangeEvent
        Inherits System.EventArgs

        ''' <summary>
        ''' Set by the constructor below and exposed read-only, so all handlers that receive this
        ''' one instance read the same row.
        ''' </summary>
        Private eventRow As GpxsRow

        ''' <summary>
        ''' For Add, the row has no Original version yet, so asking Row for DataRowVersion.Original
        ''' throws VersionNotFoundException. Only Current values exist at that point.
        ''' </summary>
        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' The DebuggerNonUserCode attribute makes the debugger step over this constructor and the
        ''' properties below when Just My Code is on, so stepping passes straight into handler code.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As GpxsRow, ByVal action As System.Data.DataRowAction)
            ' Runs the parameterless constructor of EventArgs, which carries no data. All state of
            ' this object lives in the two fields assigned next.
            MyBase.New()
            ' Neither argument is validated. A Nothing row or any DataRowAction value is stored as
            ' given, and the properties later return exactly what was passed here.
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Returns the row typed as GpxsRow, so handlers need no cast from DataRow to use it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As GpxsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Commit means the row's pending changes were accepted. After that its RowState is
        ''' Unchanged and its Original and Current values match.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class LinePatternRowChangeEvent
        Inherits System.EventArgs

        ''' <summary>
        ''' The row and the action are paired in one object, so a single handler argument says both
        ''' which row changed and how.
        ''' </summary>
        Private eventRow As LinePatternRow

        ''' <summary>
        ''' Rollback reports that the row's pending edits were rejected. A row rejected while in the
        ''' Added state is removed from its table, so Row may then be a detached row.
        ''' </summary>
        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' As in each constructor in this file, the arguments are assigned to the private fields in
        ''' the order given. Row and action cannot be swapped by mistake because their types differ.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As LinePatternRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Each read returns the same stored reference, so calling Row repeatedly inside a handler
        ''' costs only a field load.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As LinePatternRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' A Change action means Current values differ from Original ones. Comparing Row(column,
        ''' DataRowVersion.Original) with Row(column) shows which columns were edited.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class TrackStatisticsHorizontalRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As TrackStatisticsHorizontalRow

        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Both arguments are stored without checks, so this object is only as consistent as what
        ''' its raiser supplies. An action of DataRowAction.Nothing means the row did not change.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
  System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As TrackStatisticsHorizontalRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As TrackStatisticsHorizontalRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Read-only, so a handler cannot change the reported action, and one handler cannot alter
        ''' what later handlers in the same invocation see.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class ConversionUnitsRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As ConversionUnitsRow

        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Both a row and an action must be given at construction. They cannot be supplied later,
        ''' since the properties below have no setters.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As ConversionUnitsRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Typed as ConversionUnitsRow rather than DataRow, so this class cannot carry a row of any
        ''' other table type.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As ConversionUnitsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' ChangeOriginal and ChangeCurrentAndOriginal mark edits to the Original version. They are
        ''' separate members from a plain Change of Current values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class LoadMapsRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As LoadMapsRow

        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Option Strict Off lets a caller pass a plain DataRow here: it compiles and is cast at
        ''' run time, throwing InvalidCastException if the row is not a LoadMapsRow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As LoadMapsRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' The getter only reads a field and never throws. A Nothing result comes from the
        ''' constructor argument and is not raised as an error here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As LoadMapsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class ApiKeysRowChangeEvent
        Inherits System.EventArgs

        ''' <summary>
        ''' Holds the ApiKeysRow as given and stores no column values of its own. What handlers read
        ''' therefore comes from the row at the moment they read it, not from when this object was
        ''' built.
        ''' </summary>
        Private eventRow As ApiKeysRow

        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Building an instance has no side effects beyond the two field assignments below.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As ApiKeysRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As ApiKeysRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class WmsLayersRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As WmsLayersRow

        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' Same shape as the other row-change constructors here: EventArgs base first, then row,
        ''' then action. Adding a field means extending this constructor and adding a matching
        ''' read-only property.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As WmsLayersRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As WmsLayersRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class WmtsLayersRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As WmtsLayersRow

        Private eventAction As System.Data.DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As WmtsLayersRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' This class is the argument type of WmtsLayersRowChangeEventHandler below, so renaming or
        ''' retyping Row changes what every handler of that delegate receives.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As WmtsLayersRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class ProjectionPresetsFoundRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As ProjectionPresetsFoundRow

        Private eventAction As System.Data.DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As ProjectionPresetsFoundRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As ProjectionPresetsFoundRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class ActivityRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As ActivityRow

        Private eventAction As System.Data.DataRowAction

        ''' <summary>
        ''' The constructor does not cross-check action against the row's RowState. The pair is
        ''' reported exactly as passed, so for example Delete with a row whose RowState is Unchanged
        ''' is accepted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
    System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As ActivityRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
    System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As ActivityRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' Reading Action never touches the row, so it works even when the row is deleted or
        ''' detached, unlike reading Row's columns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
    System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Partial Public Class ColoringAccordingToRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As ColoringAccordingToRow

        Private eventAction As System.Data.DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public Sub New(ByVal row As ColoringAccordingToRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' Stored and returned as the exact object given to the constructor, with no conversion on
        ''' the way out, so e.Row Is row holds for that argument.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Row() As ColoringAccordingToRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' The Flags enum is an Integer underneath, and ToString prints member names such as
        ''' Delete, or a comma-separated list when flags are combined.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class


    ''' <summary>
    ''' Each delegate below gives one table a handler signature of (sender As Object, e As its
    ''' row-change class), so a handler reads e.Row already typed, together with e.Action.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub GpxsRowChangeEventHandler(ByVal sender As Object, ByVal e As GpxsRowChangeEvent)
    ''' <summary>
    ''' Several handlers attached to an event of this delegate type form a multicast list, invoked
    ''' one after another in the order they were added.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub LinePatternRowChangeEventHandler(ByVal sender As Object, ByVal e As LinePatternRowChangeEvent)
    ''' <summary>
    ''' If a handler in such a list throws, the remaining handlers are not called and the exception
    ''' reaches the code that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub TrackStatisticsHorizontalRowChangeEventHandler(ByVal sender As Object, ByVal e As TrackStatisticsHorizontalRowChangeEvent)
    ''' <summary>
    ''' These are Sub delegates, so a handler returns nothing and cannot veto the change through a
    ''' return value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ConversionUnitsRowChangeEventHandler(ByVal sender As Object, ByVal e As ConversionUnitsRowChangeEvent)
    ''' <summary>
    ''' sender is typed Object, so one method with this signature can be registered on several
    ''' sources and tell them apart by testing sender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub LoadMapsRowChangeEventHandler(ByVal sender As Object, ByVal e As LoadMapsRowChangeEvent)
    ''' <summary>
    ''' Through VB relaxed delegate conversion, a method whose e is declared As EventArgs, or whose
    ''' parameter list is empty, can also be attached to an event of this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ApiKeysRowChangeEventHandler(ByVal sender As Object, ByVal e As ApiKeysRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub WmsLayersRowChangeEventHandler(ByVal sender As Object, ByVal e As WmsLayersRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub WmtsLayersRowChangeEventHandler(ByVal sender As Object, ByVal e As WmtsLayersRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ProjectionPresetsFoundRowChangeEventHandler(ByVal sender As Object, ByVal e As ProjectionPresetsFoundRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ActivityRowChangeEventHandler(ByVal sender As Object, ByVal e As ActivityRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ColoringAccordingToRowChangeEventHandler(ByVal sender As Object, ByVal e As ColoringAccordingToRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub DatumsRowChangeEventHandler(ByVal sender As Object, ByVal e As DatumsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub DemsRowChangeEventHandler(ByVal sender As Object, ByVal e As DemsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub LineWidthRowChangeEventHandler(ByVal sender As Object, ByVal e As LineWidthRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub LocationsRowChangeEventHandler(ByVal sender As Object, ByVal e As LocationsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub MapsRowChangeEventHandler(ByVal sender As Object, ByVal e As MapsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub MapsServersRowChangeEventHandler(ByVal sender As Object, ByVal e As MapsServersRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub OpenStreetMapFeaturesRowChangeEventHandler(ByVal sender As Object, ByVal e As OpenStreetMapFeaturesRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub PhotosRowChangeEventHandler(ByVal sender As Object, ByVal e As PhotosRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ProjectionPresetsRowChangeEventHandler(ByVal sender As Object, ByVal e As ProjectionPresetsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub RemoteDevicesRowChangeEventHandler(ByVal sender As Object, ByVal e As RemoteDevicesRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub RoutesRowChangeEventHandler(ByVal sender As Object, ByVal e As RoutesRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub RoutesWaypointsRowChangeEventHandler(ByVal sender As Object, ByVal e As RoutesWaypointsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub SymbolsRowChangeEventHandler(ByVal sender As Object, ByVal e As SymbolsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ThemesRowChangeEventHandler(ByVal sender As Object, ByVal e As ThemesRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub ToponymsRowChangeEventHandler(ByVal sender As Object, ByVal e As ToponymsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub TrackStatisticsVerticalRowChangeEventHandler(ByVal sender As Object, ByVal e As TrackStatisticsVerticalRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub TracksPointsRowChangeEventHandler(ByVal sender As Object, ByVal e As TracksPointsRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub TracksRowChangeEventHandler(ByVal sender As Object, ByVal e As TracksRowChangeEvent)
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>
    Public Delegate Sub WaypointsRowChangeEventHandler(ByVal sender As Object, ByVal e As WaypointsRowChangeEvent)


End Class
