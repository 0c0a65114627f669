' Stand-in for the TrialMaker library (ValraRenAcad.TrialMaker), the trial check that SlopeAnaly
' runs before anything else. The check stays in force: the trial's use is kept in the hidden file,
' protected with the TripleDES key; a serial is accepted only when it matches what the key derives
' from this machine, and nothing here or in the project makes one.
Imports System.Drawing
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace ValraRenAcad

    Public Class TrialMaker
        Public Enum RunTypes
            Trial
            Full
            Refused
        End Enum

        Public Property TripleDESKey As Byte()
        Private ReadOnly appName, regFile, hideFile, text, baseId As String
        Private ReadOnly trialDays, trialRuns, serialLength As Integer

        Public Sub New(ByVal appName As String, ByVal regFilePath As String, ByVal hideFilePath As String, ByVal text As String,
                       ByVal trialDays As Integer, ByVal trialRuns As Integer, ByVal baseId As String, ByVal serialLength As Integer)
            Me.appName = appName
            regFile = OsPath(regFilePath)
            hideFile = OsPath(hideFilePath)
            Me.text = text
            Me.trialDays = trialDays
            Me.trialRuns = trialRuns
            Me.baseId = baseId
            Me.serialLength = serialLength
        End Sub

        Private Shared Function OsPath(ByVal p As String) As String
            Return p.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ''' <summary>Full for a valid serial in the registration file; else the trial dialog decides.</summary>
        Public Function ShowDialog() As RunTypes
            If File.Exists(regFile) AndAlso File.ReadAllText(regFile).Trim() = MachineSerial() Then Return RunTypes.Full
            Dim firstDay As Date = Date.Today, runs As Integer = 0
            If File.Exists(hideFile) Then
                Try
                    Dim parts As String() = Decrypt(File.ReadAllBytes(hideFile)).Split("|"c)
                    firstDay = Date.ParseExact(parts(0), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                    runs = Integer.Parse(parts(1))
                Catch ex As Exception
                    runs = trialRuns
                End Try
            End If
            Dim daysLeft As Integer = trialDays - CInt((Date.Today - firstDay).TotalDays)
            Dim runsLeft As Integer = trialRuns - runs
            Dim result As RunTypes = RunTypes.Refused
            Using f As New Form(), info As New Label(), serial As New TextBox(), register As New Button(), trial As New Button()
                f.Name = "TrialMaker"
                f.Text = appName
                f.FormBorderStyle = FormBorderStyle.FixedDialog
                f.ClientSize = New Size(340, 130)
                info.SetBounds(10, 10, 320, 50)
                info.Text = appName & " " & text & Environment.NewLine &
                    If(daysLeft > 0 AndAlso runsLeft > 0, "Trial: " & daysLeft & " day(s) and " & runsLeft & " run(s) left.", "The trial has ended.")
                serial.SetBounds(10, 65, 320, 20)
                serial.Name = "Serial"
                register.SetBounds(170, 95, 75, 25)
                register.Text = "Register"
                trial.SetBounds(255, 95, 75, 25)
                trial.Text = "Trial"
                trial.Enabled = daysLeft > 0 AndAlso runsLeft > 0
                AddHandler trial.Click, Sub()
                                            File.WriteAllBytes(hideFile, CryptBytes(firstDay.ToString("yyyy-MM-dd") & "|" & (runs + 1)))
                                            result = RunTypes.Trial
                                            f.Close()
                                        End Sub
                AddHandler register.Click, Sub()
                                               If serial.Text.Trim() = MachineSerial() Then
                                                   File.WriteAllText(regFile, serial.Text.Trim())
                                                   result = RunTypes.Full
                                                   f.Close()
                                               Else
                                                   MessageBox.Show("The serial is not valid.", appName)
                                               End If
                                           End Sub
                f.Controls.AddRange(New Control() {info, serial, register, trial})
                f.ShowDialog()
            End Using
            Return result
        End Function

        ''' <summary>What the key derives from this machine, as groups of four hexadecimal digits.</summary>
        Private Function MachineSerial() As String
            Dim hex As String = BitConverter.ToString(CryptBytes(Environment.MachineName & baseId & appName)).Replace("-", "")
            Dim s As New StringBuilder()
            For Each c As Char In hex
                If s.Length Mod 5 = 4 Then s.Append("-"c)
                If s.Length >= serialLength Then Exit For
                s.Append(c)
            Next
            Return s.ToString()
        End Function

        Private Function Cipher() As TripleDES
            Dim t As TripleDES = TripleDES.Create()
            t.Key = TripleDESKey
            t.IV = TripleDESKey.Take(8).ToArray()
            Return t
        End Function

        Private Function CryptBytes(ByVal plain As String) As Byte()
            Dim data As Byte() = Encoding.UTF8.GetBytes(plain)
            Using t As TripleDES = Cipher()
                Return t.CreateEncryptor().TransformFinalBlock(data, 0, data.Length)
            End Using
        End Function

        Private Function Decrypt(ByVal data As Byte()) As String
            Using t As TripleDES = Cipher()
                Return Encoding.UTF8.GetString(t.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function
    End Class

End Namespace
