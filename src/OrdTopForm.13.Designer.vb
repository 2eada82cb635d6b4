Partial Class ordTopForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents collateCk As System.Windows.Forms.CheckBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents packLabel As System.Windows.Forms.Label
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents AllBut As System.Windows.Forms.Button
    Friend WithEvents SuppCk As System.Windows.Forms.RadioButton
    Friend WithEvents PAck As System.Windows.Forms.RadioButton
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents HotKeyPanel As System.Windows.Forms.Panel
    Friend WithEvents b40 As System.Windows.Forms.Button
    Friend WithEvents b39 As System.Windows.Forms.Button
    Friend WithEvents b38 As System.Windows.Forms.Button
    Friend WithEvents b37 As System.Windows.Forms.Button
    Friend WithEvents b36 As System.Windows.Forms.Button
    Friend WithEvents b35 As System.Windows.Forms.Button
    Friend WithEvents b34 As System.Windows.Forms.Button
    Friend WithEvents b32 As System.Windows.Forms.Button
    Friend WithEvents b31 As System.Windows.Forms.Button
    Friend WithEvents b30 As System.Windows.Forms.Button
    Friend WithEvents b29 As System.Windows.Forms.Button
    Friend WithEvents b28 As System.Windows.Forms.Button
    Friend WithEvents b27 As System.Windows.Forms.Button
    Friend WithEvents b26 As System.Windows.Forms.Button
    Friend WithEvents b24 As System.Windows.Forms.Button
    Friend WithEvents b23 As System.Windows.Forms.Button
    Friend WithEvents b22 As System.Windows.Forms.Button
    Friend WithEvents b21 As System.Windows.Forms.Button
    Friend WithEvents b20 As System.Windows.Forms.Button
    Friend WithEvents b19 As System.Windows.Forms.Button
    Friend WithEvents b18 As System.Windows.Forms.Button
    Friend WithEvents b16 As System.Windows.Forms.Button
    Friend WithEvents b15 As System.Windows.Forms.Button
    Friend WithEvents b14 As System.Windows.Forms.Button
    Friend WithEvents b13 As System.Windows.Forms.Button
    Friend WithEvents b12 As System.Windows.Forms.Button
    Friend WithEvents b11 As System.Windows.Forms.Button
    Friend WithEvents b10 As System.Windows.Forms.Button
    Friend WithEvents b8 As System.Windows.Forms.Button
    Friend WithEvents m4 As System.Windows.Forms.Button
    Friend WithEvents m3 As System.Windows.Forms.Button
    Friend WithEvents m2 As System.Windows.Forms.Button
End Class
