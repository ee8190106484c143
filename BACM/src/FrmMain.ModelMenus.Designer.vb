Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents 英文EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Warn2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents BACM12XXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM24XXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM1210ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM1206ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2406ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2410ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM12XXToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM1210ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM1206ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM24XXToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2410ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2406ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM12XXToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM1210ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM1206ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM1206S01ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM24XXToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2410ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2406ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2406S01ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BAC06SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BAC06SToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BAC06SToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BAC150CANToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BAC150CANToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420AToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420AToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BAC150CANToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDC2420ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDC2420ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents BACM2420APToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420APToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2420APToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
