Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lnklblReadme As System.Windows.Forms.LinkLabel
    Friend WithEvents chkTextHidden As System.Windows.Forms.CheckBox
    Friend WithEvents rbTextOr As System.Windows.Forms.RadioButton
    Friend WithEvents rbTextAnd As System.Windows.Forms.RadioButton
    Friend WithEvents txtVersionHistory As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkMergeAsk As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbFolderResultsOne As System.Windows.Forms.RadioButton
    Friend WithEvents rbFolderResultsOrig As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numMonths As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDateFilters As System.Windows.Forms.TextBox
    Friend WithEvents rbDateRngRanges As System.Windows.Forms.RadioButton
    Friend WithEvents rbDateRngPrior As System.Windows.Forms.RadioButton
    Friend WithEvents rbDateRngMnths As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lnklblDateExamples As System.Windows.Forms.LinkLabel
    Friend WithEvents txtDatePrior As System.Windows.Forms.TextBox
    Friend WithEvents ucFldTarget As Ralvovex.ucFolderBrowse
End Class
