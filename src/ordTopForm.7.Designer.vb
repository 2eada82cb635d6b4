Partial Class ordTopForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents contactBox As System.Windows.Forms.TextBox
    Friend WithEvents RetDoneCk As System.Windows.Forms.RadioButton
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents PhBox As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents CityBox As System.Windows.Forms.TextBox
    Friend WithEvents addBox As System.Windows.Forms.TextBox
    Friend WithEvents PostBox As System.Windows.Forms.TextBox
    Friend WithEvents MobBox As System.Windows.Forms.TextBox
    Friend WithEvents FaxBox As System.Windows.Forms.TextBox
    Friend WithEvents addPanel As System.Windows.Forms.Panel
    Friend WithEvents MainAddCk As System.Windows.Forms.RadioButton
    Friend WithEvents DeliveryCk As System.Windows.Forms.RadioButton
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents JobL As System.Windows.Forms.Label
    Friend WithEvents OrdBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeBox As System.Windows.Forms.TextBox
    Friend WithEvents SpareBox As System.Windows.Forms.TextBox
    Friend WithEvents OrderL As System.Windows.Forms.Label
    Friend WithEvents SpareL As System.Windows.Forms.Label
    Friend WithEvents CodeL As System.Windows.Forms.Label
    Friend WithEvents CrDateBox As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents STaxBox As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents jobBox As System.Windows.Forms.TextBox
    Friend WithEvents TermBox As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents AgeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents YearBox As System.Windows.Forms.TextBox
    Friend WithEvents MonBox As System.Windows.Forms.TextBox
    Friend WithEvents DayBox As System.Windows.Forms.TextBox
End Class
