' Holds the control's shared state: file and user lists, an options popup menu, and dataset and
' binding-source pairs, all created with each instance.
Imports BaseEnts
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class NTSXXNEWT
	Inherits NTSUserControl

#Region "Menu"

#End Region

#Region "Variable"

	Public arFile As New ArrayList
	Public arUser As New ArrayList

	Public mnuOption As New NTSPopupMenu

	Public dsFile As New DataSet
	Public dcFile As New BindingSource
	Public dsUser As New DataSet
	Public dcUser As New BindingSource


	#End Region

	''' <summary>
	''' The only step builds the designer-defined child controls through InitializeComponent.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

  End Class
