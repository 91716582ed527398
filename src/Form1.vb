Imports System.IO
Imports System.Text.RegularExpressions
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ARPpA, ARPdA, ARPsA, telnetA, telnetB As String
        Dim IPaddr, MAC As String
        ' get IP addr and MAC addr from controls on form
        IPaddr = tbxIP.Text
        MAC = tbxMAC.Text
        ' only address characters may go into the batch file
        If Not Regex.IsMatch(IPaddr, "^[0-9.]{0,15}$") OrElse Not Regex.IsMatch(MAC, "^[0-9A-Fa-f:-]{0,17}$") Then
            MsgBox("Invalid IP or MAC address.")
            Exit Sub
        End If
        ' create 1 batch file
        ' set filename for batch
        Dim BatchName As String = "c:\brg.bat"
        ' build arp statements
        ARPpA = "arp -a".PadRight(49)
        ARPdA = "arp -d".PadRight(49)
        ' The regex length caps keep this line at most 7+15+1+17 = 40 characters, so it fits the
        ' 49-character padding.
        ARPsA = ("arp -s " & IPaddr & " " & MAC)
        ARPsA = ARPsA.PadRight(49)
        telnetA = ("telnet " & IPaddr & " " & "17001")
        telnetA = telnetA.PadRight(49)
        telnetB = ("telnet " & IPaddr & " " & "17000")
        telnetB = telnetB.PadRight(49)
        ' create brg.bat
        FileOpen(1, BatchName, OpenMode.Random, OpenAccess.Write, OpenShare.Shared, 51)
        ' Each record is 51 bytes, 49 padded characters plus CR LF, so every command fills exactly
        ' one record; True writes the string without a length prefix.
        FilePut(1, ARPpA + vbCrLf, 1, True) ' line 1 
        FilePut(1, ARPdA + vbCrLf, 2, True) ' line 2 
        FilePut(1, ARPsA + vbCrLf, 3, True) ' line 3 
        FilePut(1, telnetA + vbCrLf, 4, True) ' line 4 
        FilePut(1, telnetB + vbCrLf, 5, True) ' line 5 
        FileClose(1)
        ' Blocks the form until the batch exits; the second telnet session starts only after the
        ' first closes.
        Shell(BatchName, AppWinStyle.NormalFocus, True)
    End Sub

    ''' <summary>
    ''' End stops the program at once, skipping the form's normal closing events.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' cancel pressed
        End
    End Sub
End Class
