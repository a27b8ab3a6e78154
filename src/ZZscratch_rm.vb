' TEMPORARY (owner: member-checks helper) - delete when the Designer files exist
Partial Class RM_Bending
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents Command2 As Button
    Friend WithEvents Command3 As Button
End Class
Partial Class RM_BendingCompression
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents GroupBox6 As GroupBox
End Class
