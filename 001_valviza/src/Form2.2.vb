Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in the rest of Form2 bind to these fields. Assigning a new
    ''' control moves the handlers to it, and assigning Nothing detaches them. Friend exposes the
    ''' fields to the whole assembly, so renaming or retyping one breaks every Handles clause and
    ''' every outside reference at compile time.
    ''' </summary>
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents T142 As System.Windows.Forms.CheckBox
    Friend WithEvents T143 As System.Windows.Forms.CheckBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen, so reads of the selection must allow for it.
    ''' </summary>
    Friend WithEvents T144 As System.Windows.Forms.ComboBox
    Friend WithEvents T147 As System.Windows.Forms.CheckBox
    Friend WithEvents T146 As System.Windows.Forms.CheckBox
    Friend WithEvents T149 As System.Windows.Forms.CheckBox
    Friend WithEvents T148 As System.Windows.Forms.CheckBox
    Friend WithEvents T153 As System.Windows.Forms.CheckBox
    Friend WithEvents T152 As System.Windows.Forms.CheckBox
    Friend WithEvents T151 As System.Windows.Forms.CheckBox
    Friend WithEvents T150 As System.Windows.Forms.CheckBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents CTB As System.Windows.Forms.CheckBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Panel is not selectable, so these panels respond to mouse clicks only, not to Tab, Enter
    ''' or Space as a Button would.
    ''' </summary>
    Friend WithEvents ZuiXiaoHua As System.Windows.Forms.Panel
    Friend WithEvents GuanBi As System.Windows.Forms.Panel
    Friend WithEvents Pico As System.Windows.Forms.Panel
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents GJSetBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Pb As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Panel
    Friend WithEvents btnDown As System.Windows.Forms.Panel
    Friend WithEvents btnUp As System.Windows.Forms.Panel
    Friend WithEvents btnMove As System.Windows.Forms.Panel
    Friend WithEvents T121 As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents T123 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents T124 As System.Windows.Forms.TextBox
    Friend WithEvents L125 As System.Windows.Forms.Label
    Friend WithEvents T125 As System.Windows.Forms.TextBox
    Friend WithEvents L126 As System.Windows.Forms.Label
    Friend WithEvents T126 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents T57 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents L59 As System.Windows.Forms.Label
    Friend WithEvents T59 As System.Windows.Forms.TextBox
    Friend WithEvents L60 As System.Windows.Forms.Label
    Friend WithEvents T60 As System.Windows.Forms.TextBox
    Friend WithEvents L61 As System.Windows.Forms.Label
    Friend WithEvents T61 As System.Windows.Forms.TextBox
    Friend WithEvents L62 As System.Windows.Forms.Label
    Friend WithEvents T62 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is Decimal and must stay within Minimum and Maximum. Setting it outside that range
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents T7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents T5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents T145 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label116 As System.Windows.Forms.Label
    ''' <summary>
    ''' The line shape is drawn only through this container, and the PowerPacks assembly must be
    ''' present at run time.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents TJ33 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T158 As System.Windows.Forms.TextBox
    Friend WithEvents T159 As System.Windows.Forms.CheckBox
    Friend WithEvents B161 As System.Windows.Forms.Button
End Class
