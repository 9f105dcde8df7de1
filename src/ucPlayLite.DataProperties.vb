Imports qualafen.data
Imports qualafen.data.clsSharedMethod
Imports qualafen.data.DllDeclarations
Partial Public Class ucPlayLite
    Inherits components.ucUserControl

    Private WithEvents tmr As Timer

    Public Overrides ReadOnly Property FormCaption() As String
        Get
            Return "TRANSCRIBE DICTATION"
        End Get
    End Property

    Public ReadOnly Property DictationTable() As DataTable
        Get
            Return clsZalravio.DictationTable
        End Get
    End Property

    Public ReadOnly Property DictationBinding() As BindingSource
        Get
            ' The table is attached only while DataSource is still Nothing, so every later read
            ' returns the same BindingSource and keeps its current position. If
            ' clsZalravio.DictationTable later returns a different table, this binding stays on
            ' the first one until DataSource is cleared.
            If _bs.DataSource Is Nothing Then
                _bs.DataSource = DictationTable
            End If

            Return _bs
        End Get
    End Property

    Public ReadOnly Property PlaybackSettings() As DataTable
        Get
            ' The settings table is built on first access and cached in _ds. FillPBSettingsTable
            ' must add a table named TNAME_SETTINGS. Otherwise this check runs on every read and
            ' the lookup below returns Nothing.
            If Not _ds.Tables.Contains(TNAME_SETTINGS) Then
                FillPBSettingsTable(_ds)
            End If

            Return _ds.Tables.Item(TNAME_SETTINGS)
        End Get
    End Property

    Public ReadOnly Property CountType() As DataTable
        Get
            ' The same lazy caching applies here. FillCountTable must add a table named
            ' TNAME_COUNT, or the lookup below returns Nothing.
            If Not _ds.Tables.Contains(TNAME_COUNT) Then
                FillCountTable(_ds)
            End If

            Return _ds.Tables.Item(TNAME_COUNT)
        End Get
    End Property

    Public ReadOnly Property FileName() As String
        Get
            ' With no current row this returns an empty string rather than the bare audio folder,
            ' so callers can treat "" as nothing selected.
            If DictationBinding.Current Is Nothing Then
                Return ""
            Else
                ' The file name is appended directly with no separator added, so
                ' MyGlobals.Path.Audio must already end with one. The row comes from the shared
                ' binding, so this follows whatever dictation is selected in the list.
                Return MyGlobals.Path.Audio & CStrNull(CType(DictationBinding.Current, DataRowView)("strFile"), "")
            End If
        End Get
    End Property

    Public ReadOnly Property RewindOnPause() As Boolean
        Get
            Return m_RewindOnPause
        End Get
    End Property
End Class
