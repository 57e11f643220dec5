Partial Friend Class PadForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are WithEvents, every Handles clause binds through them. Assigning a
    ''' new object to a field moves its handlers onto that object, and a field left Nothing never
    ''' raises anything.
    ''' </summary>
    Friend WithEvents ClickMenuItem01 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu shows nothing until it is assigned to the form's Menu property, and its items
    ''' must belong to only one menu at a time.
    ''' </summary>
    Friend WithEvents MenuBar As System.Windows.Forms.MainMenu
    Friend WithEvents PopupMenuItem01 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem02 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem01 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem03 As System.Windows.Forms.MenuItem
    Friend WithEvents SelectMenuItem01 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem04 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem05 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem06 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem02 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem07 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem03 As System.Windows.Forms.MenuItem
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ClickMenuItem08 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem09 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem04 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintSetupDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents ClickMenuItem11 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Splitter resizes the control docked just before it in the z-order, so the order the
    ''' controls are added decides which pane it drags.
    ''' </summary>
    Friend WithEvents PaneSplitter As System.Windows.Forms.Splitter
    ''' <summary>
    ''' A ContextMenu appears only for controls whose ContextMenu property points at it. Its Popup
    ''' event fires before display, which is the point to enable or check items.
    ''' </summary>
    Friend WithEvents PadContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ClickMenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem05 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem06 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem07 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem08 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem09 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem23 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' One ToolTip component serves every control. Each control's hint is set through SetToolTip,
    ''' not through a property of that control.
    ''' </summary>
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ClickMenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents NoteEditor As WinOnly.ExRichTextBox
    Friend WithEvents ClickMenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents PopupContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ClickMenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents PlainMenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents ClickMenuItem43 As System.Windows.Forms.MenuItem
End Class
