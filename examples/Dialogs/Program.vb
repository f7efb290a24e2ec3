''' <summary>
''' Does the caller's part for the dialogs whose callers are not in src: sets the globals the dialog reads, shows it
''' over the program's database (beside this exe) and prints what it handed back.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Select Case If(args.Length > 0, args(0).ToLower(), "")
            Case "typelov"
                accountTypeSettings = CInt(args(1))
                account_type = Split(",,BW Printing,Color Printing,Scanning,Typesetting,Binding,Laminating,Photocopy", ",")(accountTypeSettings)
                Call New typeLOV().ShowDialog()
                Console.WriteLine("typeLov_ID = " & typeLov_ID)
            Case "notes"
                rd_selected = 2
                lov_id = CInt(args(1))
                pdtName = ""
                Call New single_lov().ShowDialog()
                Console.WriteLine("pdtName = " & pdtName)
            Case "carriage"
                postTransaction = False
                Call New frmCarriageInward().ShowDialog()
                Console.WriteLine("postTransaction = " & postTransaction & ", postTransactionAmount = " & postTransactionAmount & ", postTransactionDate = " & postTransactionDate)
            Case Else
                Console.WriteLine("Dialogs.exe typelov <2-8> | notes <1-12> | carriage")
        End Select
    End Sub
End Module
