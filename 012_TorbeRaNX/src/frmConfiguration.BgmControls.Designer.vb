Namespace TorbeRa.NX
Partial Class frmConfiguration
	Inherits System.Windows.Forms.Form
	Public WithEvents Text9_1 As System.Windows.Forms.TextBox
	Public WithEvents Text9_2 As System.Windows.Forms.TextBox
	Public WithEvents Text9_3 As System.Windows.Forms.TextBox
	Public WithEvents Text9_4 As System.Windows.Forms.TextBox
	Public WithEvents Combo1_0 As System.Windows.Forms.ComboBox
	Public WithEvents Btn2_0 As System.Windows.Forms.Button
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Combo1_1 As System.Windows.Forms.ComboBox
	Public WithEvents Btn2_1 As System.Windows.Forms.Button
	Public WithEvents Combo1_2 As System.Windows.Forms.ComboBox
	Public WithEvents Btn2_2 As System.Windows.Forms.Button
	Public WithEvents Combo1_3 As System.Windows.Forms.ComboBox
	Public WithEvents Btn2_3 As System.Windows.Forms.Button
	Public WithEvents Combo1_4 As System.Windows.Forms.ComboBox
	Public WithEvents Btn2_4 As System.Windows.Forms.Button
	Public WithEvents Check4_1 As System.Windows.Forms.CheckBox
	Public WithEvents Check4_2 As System.Windows.Forms.CheckBox
	Public WithEvents Check4_3 As System.Windows.Forms.CheckBox
	Public WithEvents Check4_4 As System.Windows.Forms.CheckBox
	Public WithEvents clearBtn_0 As System.Windows.Forms.Button
	Public WithEvents clearBtn_1 As System.Windows.Forms.Button
	Public WithEvents clearBtn_2 As System.Windows.Forms.Button
	Public WithEvents clearBtn_3 As System.Windows.Forms.Button
	Public WithEvents clearBtn_4 As System.Windows.Forms.Button
	Public WithEvents Check21 As System.Windows.Forms.CheckBox
	Public WithEvents Check4_0 As System.Windows.Forms.CheckBox
	Public WithEvents Image5 As System.Windows.Forms.PictureBox
	Public WithEvents CheckBox4 As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
	Public WithEvents CheckBox7 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox9 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox11 As System.Windows.Forms.CheckBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Frame26 As System.Windows.Forms.GroupBox
	Public WithEvents Frame39 As System.Windows.Forms.GroupBox
	Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
	Public WithEvents Check31 As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
	Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
	Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
	Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
End Class
End Namespace
