' Adds a DataGridView column whose cells hold Decimal values shown as "0.00" and edited through a
' NumericUpDown limited to 0.01–0.99 in steps of 0.01. The column installs NumericUpDownCell as
' its template. When editing starts, the grid creates the control type named by the cell's
' EditType, and InitializeEditingControl loads the cell value into it, clamped to that range.
' While editing, OnValueChanged flags the change and marks the cell dirty, and the grid reads the
' text back through GetEditingControlFormattedValue. The grid supplies the row index and the
' owning DataGridView through the interface properties the control stores in its fields.
Option Explicit On
Imports System.Windows.Forms

Public Class NumericUpDownColumnEx
    Inherits DataGridViewColumn
    '新しく定義するデータグリッドビューのカラムクラス
    Public Sub New()
        ' A new NumericUpDownCell is passed as the template, so rows added to this column get that
        ' cell type.
        MyBase.New(New NumericUpDownCell())
    End Sub

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get

        Set(ByVal value As DataGridViewCell)

            ' セルの型を確認
            If value IsNot Nothing AndAlso Not GetType(NumericUpDownCell).IsAssignableFrom(value.[GetType]()) Then Throw New InvalidCastException("Must be a CalendarCell")

            ' A Nothing template is accepted; a cell not derived from NumericUpDownCell is
            ' rejected before it reaches the base setter.
            MyBase.CellTemplate = value
        End Set
    End Property
End Class

''' <summary>
''' Text-box cell whose display uses the "0.00" style format and whose editing is handed to
''' NumericUpDownEditingControl through EditType.
''' </summary>
Public Class NumericUpDownCell
    Inherits DataGridViewTextBoxCell
    '新しいセルタイプの定義

    Public Sub New()
        'カスタマイズされたプロパティを新規セルに適用します
        Me.Style.Format = "0.00"

    End Sub

    'InitializeEditingControl メソッドをオーバーライドして、
    'セルのウィジェットとコントロールの初期化に任せます
    'ホストとなる DataGridView コントロールは、指定された行インデックスと
    '現在のセル形式で返される EditingControl プロパティに
    'アクセスできる必要があります。
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' 基本メソッドを呼び出し、デフォルトのコントロールプロパティを適用
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

        ' The cast relies on the grid having already created the editing control from EditType
        ' before calling this method.
        Dim ctl As NumericUpDownEditingControl = DirectCast(DataGridView.EditingControl, NumericUpDownEditingControl)

        ' 編集コントロールのプロパティを設定
        If String.IsNullOrEmpty(Convert.ToString(Me.Value)) Then
            ' Convert.ToString turns Nothing or DBNull into an empty string, so a blank cell
            ' starts the control at its Minimum of 0.01.
            ctl.Value = ctl.Minimum
        Else
            ' Values outside the control's range are clamped: 1.5 gives Max(1.5, 0.01) = 1.5 and
            ' then Min(1.5, 0.99) = 0.99, while the new-row default 0 gives 0.01.
            ctl.Value = Math.Min(Math.Max(CDec(Me.Value), ctl.Minimum), ctl.Maximum)
        End If
    End Sub

    ' 新しい編集コントロールのタイプを返す
    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' 新しい編集コントロールのタイプを返す
            Return GetType(NumericUpDownEditingControl)
        End Get
    End Property

    ' セルで使用する新しい値のタイプ
    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' Decimal matches the type of NumericUpDown.Value, so committed text is converted to
            ' Decimal for the cell.
            Return GetType(Decimal)
        End Get
    End Property

    ' デフォルトの新しい行の値
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' This is a boxed Integer 0 rather than a Decimal, and it is clamped to 0.01 once the
            ' cell is edited.
            Return 0
        End Get
    End Property
End Class

Class NumericUpDownEditingControl
    Inherits NumericUpDown
    Implements IDataGridViewEditingControl
    ''' <summary>
    ''' Set by the grid through EditingControlDataGridView and read by OnValueChanged to reach the
    ''' grid.
    ''' </summary>
    Private dataGridViewControl As DataGridView
    ''' <summary>
    ''' Set to True by OnValueChanged; the grid reads and resets it through
    ''' EditingControlValueChanged.
    ''' </summary>
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer

    Public Sub New()
        MyBase.New()
        ' Together with Increment and the range below, this allows only the 99 steps from 0.01 to
        ' 0.99, so the control can never hold 0.
        Me.DecimalPlaces = 2
        Me.Increment = CDec(0.01)
        Me.Maximum = CDec(0.99)
        Me.Minimum = CDec(0.01)

    End Sub

    ' コントロールとセルの値の指定をオプトアウトする
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            '
            '通常は、セルにはコントロールの値が入れられる
            ' セル値を変更します。
            '
            Return Value.ToString("0.00")
        End Get

        Set(ByVal value As Object)
            ' Only a boxed Decimal is taken, and it is parsed from its string form; values of any
            ' other type leave the control unchanged.
            If TypeOf value Is [Decimal] Then
                Me.Value = Decimal.Parse(CStr(value))
            End If
        End Set
    End Property

    ' 編集されたセルの書式設定された値を検索する
    Public Overloads Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        ' The "0.00" format keeps two decimals, so 0.25 gives "0.25".
        Return Me.Value.ToString("0.00")
    End Function

    ' コントロールのフォント、色、および背景色を変更する
    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        ' Font and background follow the cell style, but the text is always red, whatever
        ' foreground color the style sets.
        Me.ForeColor = Color.Red
        Me.BackColor = dataGridViewCellStyle.BackColor
    End Sub

    ' コントロールの DataGridView を格納している行のインデックスを返します。
    ' DataGridView 自体の行の追加と除外を考慮に入れる必要があります。
    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            ' Stored by the grid when it places the control on a row; the control does not use it
            ' itself.
            Return rowIndexNum
        End Get
        Set(ByVal value As Integer)
            rowIndexNum = value
        End Set
    End Property

    ' キーを処理すべきかどうか
    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey

        ' 以下のキーだけをコントロールで処理する。
        Select Case key And Keys.KeyCode
            ' Masking with Keys.KeyCode drops the Shift, Ctrl and Alt bits, so for example
            ' Shift+Up still matches Up and stays with the control.
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.[End], Keys.PageDown, Keys.PageUp
                ' セル編集中は、矢印キーなどの移動キーを基本コントロールが処理する。
                Return True
            Case Else
                ' Every other key is left for the DataGridView to process first; the grid's own
                ' dataGridViewWantsInputKey hint is not consulted.
                Return False
        End Select
    End Function

    ' コントロールを編集モードに設定する
    Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        ' 何もしない
    End Sub

    ' 値が更新された時に、行を再配置する必要があるかどうか
    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' False tells the grid to keep the control where it is after a value change.
            Return False
        End Get
    End Property

    ' コントロールを格納する DataGridView
    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            dataGridViewControl = value
        End Set
    End Property

    ' コントロールの現在の値が現在のセルから変更されているかどうか
    '
    ' を示す値を取得または設定します。
    Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            valueIsChanged = value
        End Set
    End Property

    ' セルの値に変更があった時、データグリッドビューに通知を発行する
    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' 値が変更されたことを通知
        valueIsChanged = True
        ' Marks the cell dirty so the grid commits the edit. This is skipped while
        ' EditingControlDataGridView is not yet set.
        If Me.EditingControlDataGridView IsNot Nothing Then
            ' NotifyCurrentCellDirty(True) is what lets the grid commit the edited value and raise
            ' CurrentCellDirtyStateChanged.
            Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        End If
        MyBase.OnValueChanged(eventargs)
    End Sub

    ' カーソルをコントロール上で使用する
    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            ' The editing panel shows the same cursor as the NumericUpDown itself.
            Return MyBase.Cursor
        End Get
    End Property

End Class
