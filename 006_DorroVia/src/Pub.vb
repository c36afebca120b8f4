''' <summary>
''' Holds the program's shared appearance settings: colours for locked and unlocked fields, open and
''' close buttons and several highlight states, plus two button flat styles. They are public
''' instance fields, so each Pub instance gets its own copies, set to these values when it is
''' created.
''' </summary>
Public Class Pub
    Public newline As String = vbCrLf '換行常數
    ''' <summary>
    ''' Control and Window are Windows system colour names, so these two follow the desktop theme
    ''' rather than fixed RGB values.
    ''' </summary>
    Public lockcolor1 As System.Drawing.Color = System.Drawing.Color.FromName("Control") '視窗鎖上顏色
    Public unlockcolor1 As System.Drawing.Color = System.Drawing.Color.FromName("Window") '視窗解鎖顏色
    Public opencolor1 As Color = Color.FromArgb(238, 247, 156)   '開啟按鈕顏色
    Public closecolor1 As Color = Color.FromArgb(224, 224, 224)   '關閉按鈕顏色
    Public opencolor2 As Color = Color.FromArgb(255, 128, 128)
    Public style1 As FlatStyle = FlatStyle.Standard
    Public style2 As FlatStyle = FlatStyle.Flat
    Public bincolor1 As System.Drawing.Color = System.Drawing.Color.FromName("gold") 'bin/字體(語系) 顏色
    Public unusecolor1 As System.Drawing.Color = System.Drawing.Color.FromName("DimGray")    'unuse/字體(語系)未使用顏色
    Public selectcolor1 As Color = System.Drawing.Color.FromName("BlanchedAlmond")   '客戶選取按鈕顏色
    Public endtimecolor1 As Color = System.Drawing.Color.FromName("Thistle")   '下班時間顏色
    Public endmomerycolor1 As Color = System.Drawing.Color.FromName("PaleGoldenrod")   '顧客未消費金額按鈕顏色
    Public lucolor1 As System.Drawing.Color = System.Drawing.Color.FromName("LightSteelBlue")
    Public boycolor1 As System.Drawing.Color = System.Drawing.Color.FromName("SkyBlue")
    Public girlcolor1 As System.Drawing.Color = System.Drawing.Color.FromName("Pink")
    ''' <summary>
    ''' The only colour here with alpha below 255 (230 of 255), so it draws slightly translucent
    ''' wherever the control supports it.
    ''' </summary>
    Public unselectcolor1 As System.Drawing.Color = System.Drawing.Color.FromArgb(230, 210, 225, 110)
End Class
