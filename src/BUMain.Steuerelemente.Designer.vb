Imports ISH.ADGV

Partial Class BUMain
    Inherits ISH.PlugInLib.AbstractPlugInUC

    Friend WithEvents toolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents errPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpLiegList As System.Windows.Forms.TabPage
    Friend WithEvents tpDesign As System.Windows.Forms.TabPage
    Friend WithEvents panNoDataSource As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents panKUInv As SplitContainer
    Friend WithEvents lnkDetails As LinkLabel
    Friend WithEvents cmnuFilter As ContextMenuStrip
    Friend WithEvents mnuOpLike As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuAllCells As ToolStripMenuItem
    Friend WithEvents cmnuKU As ContextMenuStrip
    Friend WithEvents mnuNew As ToolStripMenuItem
    Friend WithEvents mnuDelete As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuSelectAll As ToolStripMenuItem
    Friend WithEvents mnuDeselectAll As ToolStripMenuItem
    Friend WithEvents mnuInvert As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuFirstLine As ToolStripMenuItem
    Friend WithEvents mnuLastLine As ToolStripMenuItem
    Friend WithEvents mnuUncutLines As ToolStripMenuItem
    Friend WithEvents lblNoRights As Label
    Friend WithEvents chkRaumZuw As CheckBox
    Friend WithEvents KopierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmbFilter As ComboBox
    Friend WithEvents dtpFilterVon As DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents dtpFilterBis As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents chkGeloeschte As CheckBox
    Friend WithEvents chkVerlieheneAnzeigen As CheckBox
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents FlowLayoutPanel4 As FlowLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents cmbFilterTyp As ComboBox
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbFilterKategorie As ComboBox
    Friend WithEvents dgInv As AdvancedDataGridView
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabBucherPersonal As TabControl
    Friend WithEvents tabBuch As TabPage
    Friend WithEvents tabPersonal As TabPage
    Friend WithEvents SplitContainer1 As SplitContainer
End Class
