' Send connects to the address in IPAddBox on intPortNo, writes SendText as Shift_JIS and polls
' the stream, gathering the reply in ResStr until a complete reply, an unknown code, an error or
' the RcvTimOut flag ends the exchange. Each reply is matched by its first 6 bytes: most have a
' fixed byte length, while row replies end in a Y/N flag. AF* replies derive lengths into form
' fields (DLen, SLen, RLLen, RILen, RDLen, CLen) that the matching data replies use as expected
' lengths, so the AF* request has to come first. KNO_TextChanged builds the request strings from
' the 4-digit device number.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Partial Public Class Form1
	Inherits System.Windows.Forms.Form


	Private Sub Send()
		' Upper bound 5120 gives 5121 bytes, the most a single Read can take.
		Dim ByteData(5120) As Byte
		Dim tmp() As Byte
		Dim strTxt, ResStr As String
		Dim RcvByte, Len As Integer
		Dim strCode, strTxtFull As String
		Dim ResBase, ResLen As Integer
		Dim IPstr As String

		ResStr = Nothing
		strTxt = ""
		TextBox2.Text = ""
		IPstr = IPAddBox.Text
		' A new client is made for every request and closed at the end of Send, so no connection
		' outlives one exchange.
		objTcpClient = New TcpClient
		Try
			objTcpClient.Connect(IPstr, intPortNo)
			objNetStream = objTcpClient.GetStream
			With objNetStream
				Dim ResBuf() As Byte
				ResBuf = System.Text.Encoding.GetEncoding("Shift_JIS").GetBytes(SendText)
				.Write(ResBuf, 0, ResBuf.Length)
				'Timer スタート
				RcvTimOut = 0
				' The timer fires once after 2000 ms (period Infinite); ReadTimeout separately
				' bounds each blocking Read to 2000 ms.
				ThTimer.Change(2000, Timeout.Infinite)
				objNetStream.ReadTimeout = 2000
				Do While True

					If .DataAvailable Then
						RcvByte = .Read(ByteData, 0, ByteData.Length)
						tmp = ByteData
						' tmp first refers to the same buffer; ReDim Preserve gives it a new array
						' holding only the RcvByte bytes read, leaving ByteData full size for the
						' next Read.
						ReDim Preserve tmp(RcvByte - 1)
						strTxt = System.Text.Encoding.GetEncoding("Shift_JIS").GetString(tmp)
						' Empty text and a lone NUL are not added to the reply.
						If strTxt <> "" And strTxt <> vbNullChar Then
							ResStr = ResStr & strTxt
							Len = bytLen(ResStr)
						End If
					Else
						' Parsing starts only when nothing is pending on the stream and more than
						' 9 bytes have been gathered.
						If Not ResStr Is Nothing Then
Loop1:
							If bytLen(ResStr) > 9 Then
								' Reply codes are 6 bytes, padded with spaces.
								strCode = bytMid(ResStr, 1, 6)
								'単文受信?
								ResBase = 0
								ResLen = 0
								' Any reply with a readable code stops the timeout, even if more
								' bytes are still to come; a row flagged N starts it again.
								ThTimer.Change(Timeout.Infinite, Timeout.Infinite)
								Select Case strCode
									' With ResLen left at 0, these replies are checked as fixed
									' 10-byte messages.
									Case "NAK   "				'機器No不一致
										ResBase = 10
									Case "NRDY  "			'送信不可
										ResBase = 10
									Case "NFND  "				'No File Found
										ResBase = 10
									Case "AE    "		'受信応答完了
										ResBase = 90
										ResLen = 1
									Case "AFD   "				'Data Flag
										ResBase = 101
										ResLen = 1
										If bytMid(ResStr, 101, 1) = "Y" Then
											' The two 3-digit fields at bytes 31-33 and 34-36 are
											' added to a fixed overhead; for example "010" and
											' "020" give DLen = 10 + 20 + 9 = 39.
											DLen = Val(bytMid(ResStr, 31, 3)) + Val(bytMid(ResStr, 34, 3)) + 9
											BoxRDLen.Text = CStr(DLen)
										End If
										If bytMid(ResStr, 101, 1) = "Y" Then
											RLLen = Val(bytMid(ResStr, 31, 3)) + Val(bytMid(ResStr, 34, 3)) + 24
											BoxRLDLen.Text = CStr(RLLen)
										End If
									Case "AFS   "				'Status Flag
										ResBase = 92
										ResLen = 1
										If bytMid(ResStr, 92, 1) = "Y" Then
											SLen = Val(bytMid(ResStr, 31, 3)) + Val(bytMid(ResStr, 34, 3)) + 9
											BoxRSLen.Text = CStr(SLen)
											BoxWSLen.Text = CStr(SLen)
										End If
									Case "AK    "		'起動応答完了
										ResBase = 49
										' The reply with its first character replaced by "W"
										' becomes the matching write request.
										TextBox8.Text = "W" & ResStr.Substring(1)
										' Characters 7-10 are the device number. When this changes
										' KNO.Text, KNO_TextChanged runs, rebuilding the request
										' boxes and also clearing TextBox8 and TextBox2.
										KNO.Text = ResStr.Substring(6, 4)
										KIS1 = ResStr.Substring(11)
										' When the text from character 12 on differs from the last
										' one seen, every length derived from earlier AF* replies
										' is blanked and LabRevNo goes back to 001.
										If KIS1 <> Kis2 Then
											Kis2 = KIS1
											BoxRDLen.Text = ""
											BoxRSLen.Text = ""
											BoxRLDLen.Text = ""
											BoxRRILen.Text = ""
											BoxRRDlen.Text = ""
											BoxRClen.Text = ""
											BoxWCLen.Text = ""
											BoxWSLen.Text = ""
											BoxWRILen.Text = ""
											BoxWRDLen.Text = ""
											TextBox12.Text = ""
											TextBox9.Text = ""
											RCPBox4.Text = ""
											RCPBox6.Text = ""
											FTPPicRBox.Text = ""
											FTPPicWBox.Text = ""
											FTPPas.Text = ""
											FTPUSID.Text = ""
											FTPPW.Text = ""
											LabRevNo.Text = "001"
										End If
									Case "AD    "				'Data受信完了
										' DLen comes from an earlier AFD reply whose flag was Y;
										' until then it is whatever the field last held.
										ResBase = DLen
									Case "AS    "				'Status受信完了
										ResBase = SLen
										TextBox9.Text = "W" & ResStr.Substring(1)
									Case "AK2   "				'AK2
										ResBase = 84
										TextBox12.Text = "W" & ResStr.Substring(1)
										TextBox12.BackColor = Color.White
										BoxRAS.BackColor = Color.White
										BoxRK2.BackColor = Color.White
										LabRevNo.Text = bytMid(ResStr, 20, 3)
										FTPUSID.Text = bytMid(ResStr, 41, 10)
										FTPPW.Text = bytMid(ResStr, 51, 10)
										FTPPas.Text = bytMid(ResStr, 61, 20)
										' Flags at bytes 23, 24, 27, 28 and 29 turn each group of
										' boxes white for Y or gray otherwise; the port and FTP
										' fields are filled either way.
										If bytMid(TextBox12.Text, 23, 1) = "Y" Then
											RCPBox1.BackColor = Color.White
											RCPBox2.BackColor = Color.White
											RCPBox3.BackColor = Color.White
											RCPBox5.BackColor = Color.White
											RCPBox4.BackColor = Color.White
											RCPBox6.BackColor = Color.White
											Port2.BackColor = Color.White
											Port2.Text = bytMid(TextBox12.Text, 31, 5)
										Else
											RCPBox1.BackColor = Color.Gray
											RCPBox2.BackColor = Color.Gray
											RCPBox3.BackColor = Color.Gray
											RCPBox5.BackColor = Color.Gray
											RCPBox4.BackColor = Color.Gray
											RCPBox6.BackColor = Color.Gray
											Port2.BackColor = Color.Gray
											Port2.Text = bytMid(TextBox12.Text, 31, 5)
										End If
										If bytMid(TextBox12.Text, 24, 1) = "Y" Then
											FTPPicRBox.BackColor = Color.White
											FTPPicWBox.BackColor = Color.White
											Port3.BackColor = Color.White
											FTPPas.BackColor = Color.White
											FTPUSID.BackColor = Color.White
											FTPPW.BackColor = Color.White
											Port3.Text = bytMid(TextBox12.Text, 36, 5)
											FTPPas.Text = bytMid(TextBox12.Text, 61, 20)
											FTPUSID.Text = bytMid(TextBox12.Text, 41, 10)
											FTPPW.Text = bytMid(TextBox12.Text, 51, 10)
										Else
											FTPPicRBox.BackColor = Color.Gray
											FTPPicWBox.BackColor = Color.Gray
											Port3.BackColor = Color.Gray
											FTPPas.BackColor = Color.Gray
											FTPUSID.BackColor = Color.Gray
											FTPPW.BackColor = Color.Gray
											Port3.Text = bytMid(TextBox12.Text, 36, 5)
											FTPPas.Text = bytMid(TextBox12.Text, 61, 20)
											FTPUSID.Text = bytMid(TextBox12.Text, 41, 10)
											FTPPW.Text = bytMid(TextBox12.Text, 51, 10)
										End If
										If bytMid(TextBox12.Text, 27, 1) = "Y" Then
											CntBox1.BackColor = Color.White
											CntBox2.BackColor = Color.White
											CntBox3.BackColor = Color.White
										Else
											CntBox1.BackColor = Color.Gray
											CntBox2.BackColor = Color.Gray
											CntBox3.BackColor = Color.Gray
										End If
										If bytMid(TextBox12.Text, 28, 1) = "Y" Then
											BoxRLD.BackColor = Color.White
											BoxRLD2.BackColor = Color.White
											BoxRLD3.BackColor = Color.White
											BoxRLD4.BackColor = Color.White
											BoxRLD5.BackColor = Color.White
										Else
											BoxRLD.BackColor = Color.Gray
											BoxRLD2.BackColor = Color.Gray
											BoxRLD3.BackColor = Color.Gray
											BoxRLD4.BackColor = Color.Gray
											BoxRLD5.BackColor = Color.Gray
										End If
										If bytMid(TextBox12.Text, 29, 1) = "Y" Then
											WNBox.BackColor = Color.White
										Else
											WNBox.BackColor = Color.Gray
										End If
									Case "AAS   "		'Status受信待ちの応答（異常時）
										ResBase = 63
										ResLen = 1
									Case "ALD   "		'LongData受信待ちの応答（異常時）
										ResBase = RLLen
										ResLen = 1
									Case "AFRI  "		'失敗応答・RI
										ResBase = 92
										ResLen = 1
										' The flag is read at byte ResBase, here 92, the same byte
										' the row check below uses.
										If bytMid(ResStr, ResBase, 1) = "Y" Then
											RILen = Val(bytMid(ResStr, 31, 3)) + Val(bytMid(ResStr, 34, 3)) + 24
											BoxRRILen.Text = CStr(RILen)
											BoxWRILen.Text = CStr(RILen)
										End If
									Case "AFRD  "		'失敗応答・RD
										ResBase = 93
										ResLen = 1
										If bytMid(ResStr, ResBase, 1) = "Y" Then
											RDLen = Val(bytMid(ResStr, 31, 3)) + Val(bytMid(ResStr, 34, 3)) + 19
											BoxRRDlen.Text = CStr(RDLen)
											BoxWRDLen.Text = CStr(RDLen)
										End If
									Case "ARI   "				'RI受信受付
										ResBase = RILen
										ResLen = 1
										RCPBox4.Text = "W" & ResStr.Substring(1)
									Case "ARD   "				'RD受信受付
										ResBase = RDLen
										ResLen = 1
										RCPBox6.Text = "W" & ResStr.Substring(1)
									Case "AFC   "		'失敗応答・Count
										ResBase = 86
										ResLen = 1
										If bytMid(ResStr, 86, 1) = "Y" Then
											' Only one 3-digit field is used here; for example
											' "005" at bytes 33-35 gives CLen = 5 + 10 = 15.
											CLen = Val(bytMid(ResStr, 33, 3)) + 10
											BoxRClen.Text = CStr(CLen)
											BoxWCLen.Text = CStr(CLen)
										End If
									Case "AC    "				'C受信受付
										ResBase = CLen
										CntBox3.Text = "W" & ResStr.Substring(1)
									Case "AN    "		   ' DIAGNOSTIC COMMUNICATION
										ResBase = 64
									Case Else
										' An unknown code ends the exchange at once, without
										' waiting for the timeout.
										MsgBox("標準通信仕様　以外の伝文を受信しました。" & strCode)
										Exit Do
								End Select
								' A "Y" flag ends the exchange; with "N" the consumed bytes are
								' dropped and any longer remainder is parsed again. A row length
								' still 0 (its AF* reply not read yet) is checked as fixed length.
								If ResLen = 1 And ResBase > 0 Then
									strTxtFull = bytMid(ResStr, 1, ResBase)
									Len = bytLen(ResStr)
									' Each row is logged as the row text, then its expected length
									' over the bytes gathered so far.
									TextBox2.AppendText(strTxtFull & " : " & ResBase & "/" & Len & vbCrLf)
									If Strings.Right(strTxtFull, 1) = "Y" Then						'データー有り応答
										Exit Do
									Else											  'データー無し応答
										' More rows are to come: the timeout runs again until they do.
										ThTimer.Change(2000, Timeout.Infinite)
										If Len > ResBase Then
											' The consumed row is cut off the front; for example
											' with ResBase 92 and Len 200, bytes 93-200 remain.
											' Since 108 > 92 they are parsed again, and a shorter
											' remainder waits for more data.
											ResStr = bytMid(ResStr, ResBase + 1, Len - ResBase)
											If bytLen(ResStr) > ResBase Then
												GoTo Loop1
											End If
										Else
											ResStr = ""
										End If
									End If
								Else
									' Fixed-length replies are logged whole, checked against
									' ResBase, and always end the exchange. A short one first waits
									' up to 2000 ms for the rest.
									If bytLen(ResStr) < ResBase AndAlso objTcpClient.Client.Poll(2000000, SelectMode.SelectRead) AndAlso .DataAvailable Then Continue Do
									strTxtFull = bytMid(ResStr, 1, ResBase)
									Len = bytLen(ResStr)
									TextBox2.AppendText(strTxtFull & " : " & Len & vbCrLf)
									' A length mismatch is only logged; the exchange still ends.
									If Len <> ResBase Then
										TextBox2.AppendText(":受信データー長が正しくありません：" & Len & "≠" & ResBase & "Byt" & vbCrLf)
									End If
									ResStr = ""
									Exit Do
								End If
							End If
						End If
					End If

					' The flag is checked after every pass, so a timeout ends the loop even while
					' a reply is only partly gathered.
					If RcvTimOut = 1 Then
						TextBox2.Text = "★受信タイムアウトしました。RcvWait=1,000ms (" & SendText & ")"
						ThTimer.Change(Timeout.Infinite, Timeout.Infinite)
						' A timed-out RK2 request puts every field filled from an AK2 reply back
						' to its default and grays its boxes.
						If bytMid(SendText, 1, 6) = "RK2   " Then
							LabRevNo.Text = "001" : Port2.Text = "00000" : Port3.Text = "00000" : FTPUSID.Text = "" : FTPPW.Text = "" : FTPPas.Text = ""
							TextBox12.Text = "" : RCPBox4.Text = "" : RCPBox6.Text = ""
							TextBox12.BackColor = Color.Gray : BoxRAS.BackColor = Color.Gray : BoxRK2.BackColor = Color.Gray
							RCPBox1.BackColor = Color.Gray : RCPBox2.BackColor = Color.Gray : RCPBox3.BackColor = Color.Gray
							RCPBox5.BackColor = Color.Gray : RCPBox4.BackColor = Color.Gray : RCPBox6.BackColor = Color.Gray
							Port2.BackColor = Color.Gray : Port3.BackColor = Color.Gray : FTPPicRBox.BackColor = Color.Gray
							FTPPicWBox.BackColor = Color.Gray : FTPPas.BackColor = Color.Gray : FTPUSID.BackColor = Color.Gray : FTPPW.BackColor = Color.Gray
							CntBox1.BackColor = Color.Gray : CntBox2.BackColor = Color.Gray : CntBox3.BackColor = Color.Gray
						End If
						Exit Do
					End If
				Loop
			End With
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try

		' Close follows the Try block, so it runs after a normal exit and after a caught exception
		' alike.
		objTcpClient.Close()

	End Sub

	Private Sub ThTimerRcv_Tick()
		' Send sets RcvTimOut to 0 before each request and leaves its loop once this handler has
		' set it to 1.
		RcvTimOut = 1
	End Sub

	Private Sub Form1_Resize(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		' The log box follows the form size with offsets of 440 and 28 design pixels; fx and fy
		' scale them as autoscaling scaled PictureBox1, which was designed 241 by 218.
		Dim fx As Single = PictureBox1.Width / 241
		Dim fy As Single = PictureBox1.Height / 218
		' For example, with PictureBox1 scaled to 482 pixels wide, fx is 2 and the log box is 56
		' pixels narrower than the form.
		TextBox2.Height = Me.Height - 440 * fy
		TextBox2.Width = Me.Width - 28 * fx
	End Sub

	Private Sub KNO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KNO.TextChanged

		' Len here counts characters, while the message reports the Shift_JIS byte count from
		' bytLen.
		If Len(KNO.Text) <> 4 Then
			MsgBox("機器No.の桁数が正しくない。（" & bytLen(KNO.Text) & "桁 ⇒ 4 桁）")
		ElseIf IsNumeric(KNO.Text) = False Then
			MsgBox("機器No.に数値以外が入力されています。")
		Else
			' Each request is a 6-byte space-padded code followed by the device number; for
			' example "0001" gives "RK    0001".
			BoxRK.Text = "RK    " & KNO.Text
			BoxRE.Text = "RE    " & KNO.Text
			BocRFD.Text = "RFD   " & KNO.Text
			BoxRD.Text = "RD    " & KNO.Text
			BoxRFS.Text = "RFS   " & KNO.Text
			BoxRS.Text = "RS    " & KNO.Text
			TextBox8.Text = ""
			TextBox9.Text = ""
			BoxRK2.Text = "RK2   " & KNO.Text
			TextBox12.Text = ""
			BoxRAS.Text = "RAS   " & KNO.Text
			BoxRLD.Text = "RLD   " & KNO.Text
			TextBox2.Text = ""
			RCPBox1.Text = "RFRI  " & KNO.Text
			RCPBox2.Text = "RFRD  " & KNO.Text
			' The RRI and RRD requests also carry fixed suffixes after the device number.
			RCPBox3.Text = "RRI   " & KNO.Text & "00001A"
			RCPBox4.Text = "WRI   "
			RCPBox5.Text = "RRD   " & KNO.Text & "00001S"
			RCPBox6.Text = "WRD   "
			FTPPicRBox.Text = ""
			FTPPicWBox.Text = ""
			CntBox1.Text = "RFC   " & KNO.Text
			CntBox2.Text = "RC    " & KNO.Text
			CntBox3.Text = ""
		End If
	End Sub
End Class
