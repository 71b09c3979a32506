Partial Class Contratados
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbTip2 As System.Windows.Forms.TextBox
    Friend WithEvents tbCanFij As System.Windows.Forms.TextBox
    Friend WithEvents tbDed4 As System.Windows.Forms.TextBox
    Friend WithEvents tbDed2 As System.Windows.Forms.TextBox
    Friend WithEvents tbDed3 As System.Windows.Forms.TextBox
    Friend WithEvents tbDed1 As System.Windows.Forms.TextBox
    Friend WithEvents tbTip1 As System.Windows.Forms.TextBox
    Friend WithEvents tbCodigo As System.Windows.Forms.TextBox
    Friend WithEvents mNumSS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbInicial As System.Windows.Forms.TextBox
    Friend WithEvents tbApeMat As System.Windows.Forms.TextBox
    Friend WithEvents tbApePat As System.Windows.Forms.TextBox
    Friend WithEvents mTelEmer As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTelFax As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mTelVoz As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbNombre As System.Windows.Forms.TextBox
    Friend WithEvents tbCat As System.Windows.Forms.TextBox
    Friend WithEvents tbAnoServ As System.Windows.Forms.TextBox
    Friend WithEvents tbDedCom4 As System.Windows.Forms.TextBox
    Friend WithEvents tbDedCom2 As System.Windows.Forms.TextBox
    Friend WithEvents tbDedCom3 As System.Windows.Forms.TextBox
    Friend WithEvents tbDedCom1 As System.Windows.Forms.TextBox
    Friend WithEvents tbProy As System.Windows.Forms.TextBox
    Friend WithEvents tbLic As System.Windows.Forms.TextBox
    Friend WithEvents tbDep As System.Windows.Forms.TextBox
    Friend WithEvents tbDirP1 As System.Windows.Forms.TextBox
End Class
