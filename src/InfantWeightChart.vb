''' <summary>
''' Shows one user's infant weight records as a chart on Panel1, either as a line plotted by age or
''' as one bar per record, and can print the same chart. Load sets the axis range, reads the user's
''' bar-or-line choice from hdConfig and fills dt with the user's hdInfantWeight rows. FormClosing
''' writes that choice back and closes the database connection. DrawGraph does all the drawing,
''' using dt, DrawBar and the range fields. Panel1's Paint event calls it for the screen, and
''' PrintPage calls it for the printer after Button2 runs the print dialog.
''' </summary>
Public Class InfantWeightChart
	Private _ci As Globalization.CultureInfo
	Private dt As DataTable
	Private db As New SysDB
	Private m_UpperRange As Integer
	Private m_LowerRange As Integer
	Private m_HorzSections As Integer
	Private m_GoalWeight As Integer
	''' <summary>
	''' Stays True while Load fills dt, so Panel1_Paint does not draw before the data exists.
	''' </summary>
	Private loading As Boolean = False
	''' <summary>
	''' Joined into every hdConfig and hdInfantWeight query, so it selects whose rows are read and
	''' whose setting is updated.
	''' </summary>
	Public UserID As Integer = -1
	''' <summary>
	''' True draws bars and False draws a line. The value is read from hdConfig val_int on Load and
	''' saved as 1 or 0 on close.
	''' </summary>
	Private DrawBar As Boolean = False

	''' <summary>
	''' Pairs a weight record with the point where its label is drawn. In line mode the labels are
	''' collected first and drawn after every segment, so they sit on top of the lines.
	''' </summary>
	Private Class ChartDates
		Private m_weight As InfantWeight
		Private m_point1 As PointF

		Public Sub New(ByVal weight As InfantWeight, ByVal pt1 As PointF)
			m_weight = weight
			m_point1 = pt1
		End Sub

		Public Overrides Function ToString() As String
			Return m_weight.ToString()
		End Function
		Public Property Weight() As InfantWeight
			Get
				Return m_weight
			End Get
			Set(ByVal Value As InfantWeight)
				m_weight = Value
			End Set
		End Property
		Public Property Point1() As PointF
			Get
				Return m_point1
			End Get
			Set(ByVal Value As PointF)
				m_point1 = Value
			End Set
		End Property
	End Class

	Private Sub InfantWeight_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Try
			Dim q As String
			Dim draw As Integer = 0
			If Me.DrawBar = True Then draw = 1
			' Only updates an existing row. If the user has no 'barinfantweight' row, the choice
			' is not stored.
			q = "update hdConfig set val_int = " & draw & " where option = 'barinfantweight' and userid = " & Me.UserID

			db.Execute(q)
			If Me.dt IsNot Nothing Then Me.dt.Clear()
			Me.db.CloseConnection()
		Catch ex As Exception
			Dim er As New ErrorForm(ex, "Save Infant Weight Chart Info")
			er.ShowDialog()
		End Try
	End Sub

	Private Sub InfantWeight_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			loading = True
			Me._ci = Globalization.CultureInfo.CurrentCulture

			' These are the defaults: 5 to 35 lbs in 10 sections, so each gridline is 3 lbs.
			' Values set through the range properties before Load are overwritten here.
			m_LowerRange = 5
			m_UpperRange = 35
			m_HorzSections = 10

			Dim q As String = "select val_int from hdConfig where option = 'barinfantweight' and userid = " & Me.UserID
			Dim dr As OleDb.OleDbDataReader
			dr = db.GetReader(q)
			Try
				' Reads only the first row. Convert.ToBoolean turns any nonzero val_int into True.
				dr.Read()
				Me.DrawBar = Convert.ToBoolean(dr("val_int"))
			Finally
				dr.Close()
			End Try
			RefreshDataTable()

			loading = False
		Catch ex As Exception
			Dim er As New ErrorForm(ex, "Load Infant Weight Chart Info")
			er.ShowDialog()
		End Try
	End Sub

	Private Sub RefreshDataTable()
		Dim q As String
		' Rows are ordered by age, so line mode joins records in age order.
		q = "select * from hdInfantWeight where userid = " & Me.UserID & " order by age"
		dt = db.GetDataTable(q)
	End Sub

	Private Sub DrawGraph(ByVal g As Graphics)
		DrawGraph(g, False)
	End Sub

	''' <summary>
	''' forprint takes its size from the page clip bounds and the screen takes Panel1's client size.
	''' For print with a page width of 800, d=800, w=600 and h=450, so r is at (150,200) with size
	''' 540x400 and the title is centred above it. On screen, r leaves 50px on the left for the
	''' "lbs." labels and 40px below for the month numbers and the caption.
	''' </summary>
	Private Sub DrawGraph(ByVal g As Graphics, ByVal forprint As Boolean)
		Try
			Dim h As Integer
			Dim w As Integer
			Dim l As Integer
			Dim m As Integer = 20
			Dim tmpint As Integer
			Dim p As PointF, p1 As PointF

			w = g.VisibleClipBounds.Width
			h = g.VisibleClipBounds.Height
			If Not forprint Then
				w = Panel1.ClientSize.Width
				h = Panel1.ClientSize.Height
			End If
			Dim fntCaption As New Font("Tahoma", 12, FontStyle.Regular, GraphicsUnit.Pixel)

			'Print Page needs to be handled just slightly different. Need also center the graphic

			Dim r As Rectangle
			Dim d As Integer
			If forprint Then
				'Center the Picture
				d = w
				Dim strtitle As String = "Infant Weight Chart"
				Dim fntTitle As New Font("Tahoma", 24, FontStyle.Bold, GraphicsUnit.Pixel)
				Dim fsTitle As SizeF = g.MeasureString(strtitle, fntTitle)
				w = w / 4 * 3
				h = w * 3 / 4
				r = New Rectangle((d - w) / 2 + 50, 200, w - 60, h - 50)
				g.DrawString(strtitle, fntTitle, Brushes.Black, (d - fsTitle.Width) / 2, 100)
				fntTitle.Dispose()
			Else
				r = New Rectangle(50, m, w - 60, h - 60)
			End If

			Dim ur As Integer = m_UpperRange
			Dim lr As Integer = m_LowerRange
			Dim range As Integer = ur - lr
			Dim s As Integer = m_HorzSections
			' With the defaults, vs = 30/10 = 3, so the labels read 35, 32, … 5 from top to
			' bottom.
			Dim vs As Decimal = range / s
			Dim pn As New Pen(Color.CornflowerBlue, 4)
			Dim br As New SolidBrush(Color.CornflowerBlue)
			Dim doit As Boolean = True
			Dim b As New ArrayList
			Dim va As New Decimal
			Dim age1 As Decimal, age2 As Decimal
			Dim wt1 As Decimal, wt2 As Decimal
			Dim ht As Decimal
			Dim startage As Integer = 0
			' The x axis is fixed at 0 to 12 months, so ages outside it are clamped to the edges.
			Dim endage As Integer = 12

			g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
			g.DrawRectangle(Pens.LightGray, r)

			'Draw vertical decos
			For l = 1 To s - 1
				g.DrawLine(Pens.LightGray, r.Left, CSng(r.Top + r.Height / s * l), r.Right, CSng(r.Top + r.Height / s * l))
			Next

			For l = 0 To s
				va = ur - (l * vs)
				' The bottom label is set to lr exactly, so a fractional vs cannot round it away
				' from the lower bound.
				If l = s Then va = lr
				g.DrawString(CInt(va) & " lbs.", fntCaption, Brushes.Black, r.Left - 48, r.Top + (r.Height / s * l) - 5)
			Next


			'Draw horizontal decos
			For l = startage + 1 To endage - 1
				g.DrawLine(Pens.LightGray, CSng(r.Left + r.Width / (endage) * l), r.Top, CSng(r.Left + r.Width / (endage) * l), r.Bottom)
			Next

			For l = startage To endage
				Dim ts As SizeF = g.MeasureString(l, fntCaption)
				g.DrawString(l, fntCaption, Brushes.Black, CInt(r.Left + r.Width / (endage) * l) - (ts.Width / 2), r.Bottom + 4)
			Next
			Dim vts As SizeF = g.MeasureString("Age in Months", fntCaption)
			g.DrawString("Age in Months", fntCaption, Brushes.Black, r.Left + (r.Width / 2) - (vts.Width / 2), r.Bottom + 20)

			If DrawBar Then
				'*************************************
				'Draw Bar
				'*************************************
				Dim cnt As Integer = dt.Rows.Count
				Dim inc As Decimal
				' Bars ignore age. Each record gets an equal slot of width/cnt, and the bar is the
				' slot width less 4px gaps. With width 540 and 3 rows, inc=180 and
				' bwidth=(540-16)/3, which rounds to 175.
				If cnt <= 0 Then inc = 1 Else inc = (r.Width / cnt)
				tmpint = cnt - 1
				If tmpint < 0 Then tmpint = 0
				If cnt > 0 Then
					Dim bwidth As Integer = (r.Width - ((cnt + 1) * 4)) / cnt

					For l = 0 To tmpint
						va = CType(dt.Rows(l)("weight"), Decimal) - lr
						' Heights are clamped. A weight below lr gives 0, a weight above ur gives
						' the full height, and anything else is scaled. With r.Height=400, 20 lbs
						' gives (15*400)/30 = 200px.
						If va < 0 Then va = 0 Else If va > range Then va = r.Height Else : va = (va * r.Height) / range
						p = New PointF(r.Left + (l * inc) + 2, r.Bottom - va)
						p1 = New PointF(r.Left + (l * inc) + bwidth, r.Bottom)
						g.FillRectangle(br, New RectangleF(p, New SizeF(bwidth, r.Bottom - p.Y)))
						Dim ds As SizeF = g.MeasureString(FormatDateTime(CDate(dt.Rows(l)("datestamp").ToString), DateFormat.ShortDate), fntCaption)
						' The short date is centred over the top of the bar.
						g.DrawString(FormatDateTime(CDate(dt.Rows(l)("datestamp").ToString), DateFormat.ShortDate), fntCaption, Brushes.Black, New PointF(p.X + (bwidth - ds.Width) / 2, p.Y - ds.Height + 2))
					Next
				End If
			Else
				'*************************************
				'Draw Line
				'*************************************
				Dim cnt As Integer = dt.Rows.Count
				Dim inc As Decimal
				Dim k As Integer
				If cnt - 1 <= 0 Then inc = 1 Else inc = (r.Width / (cnt - 1))
				' The loop draws the segment from row l to row l+1. With one row, tmpint becomes 0
				' and k=l, so a single dot is drawn. With no rows, tmpint becomes -1 and nothing
				' is drawn.
				tmpint = cnt - 2
				If tmpint < 0 Then tmpint += 1
				For l = 0 To tmpint
					k = l + 1
					If cnt = 1 Then
						k = l
					End If
					wt1 = CType(dt.Rows(l)("weight"), Decimal) - lr
					age1 = CType(dt.Rows(l)("age"), Decimal) - startage
					If wt1 < 0 Then wt1 = 0 Else If wt1 > range Then wt1 = r.Height Else : wt1 = (wt1 * r.Height) / range
					' Age is mapped across 12 months. Age 6 on a 540px width gives x = 270.
					If age1 < 0 Then age1 = 0 Else If age1 > endage - startage Then age1 = r.Width Else : age1 = (age1 * r.Width) / (endage - startage)

					wt2 = CType(dt.Rows(k)("weight"), Decimal) - lr
					age2 = CType(dt.Rows(k)("age"), Decimal) - startage

					If wt2 < 0 Then wt2 = 0 Else If wt2 > range Then wt2 = r.Height Else : wt2 = (wt2 * r.Height) / range
					If age2 < 0 Then age2 = 0 Else If age2 > endage - startage Then age2 = r.Width Else : age2 = (age2 * r.Width) / (endage - startage)

					p = New PointF(r.Left + age1, r.Bottom - wt1)
					p1 = New PointF(r.Left + age2, r.Bottom - wt2)

					g.DrawLine(pn, p, p1)
					g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(p.X - 3, p.Y - 3), New SizeF(10, 10)))
					g.FillEllipse(Brushes.MidnightBlue, New RectangleF(New PointF(p1.X - 3, p1.Y - 3), New SizeF(10, 10)))

					' Only the first pass labels the start point, row 0. Every pass labels its end
					' point k, so each row gets exactly one label.
					If doit Then
						' The label sits 18px above the point. It moves 8px below when the next
						' weight is higher, so it stays clear of the rising line.
						ht = p.Y - 18
						If l + 1 < cnt Then
							If CDec(dt.Rows(l)("weight")) < CDec(dt.Rows(k)("weight")) Then
								ht = p.Y + 8
							End If
						End If
						b.Add(New ChartDates(New InfantWeight(0, Convert.ToDateTime(dt.Rows(l)("datestamp"), _ci), _
						CDec(dt.Rows(l)("age")), CDec(dt.Rows(l)("weight"))), New PointF(p.X - 4, ht)))
						doit = False
					End If

					Dim w2 As New InfantWeight(0, Convert.ToDateTime(dt.Rows(k)("datestamp"), _ci), _
						CDec(dt.Rows(k)("age")), CDec(dt.Rows(k)("weight")))
					Dim ws As SizeF = g.MeasureString(w2.Weight & " lbs.", fntCaption)

					ht = p1.Y - 18
					' This checks that row k+1 exists before comparing, and it applies the same
					' above-or-below rule to the end point.
					If l + 2 < cnt Then
						If CDec(dt.Rows(l + 1)("weight")) < CDec(dt.Rows(k + 1)("weight")) Then
							ht = p1.Y + 8
						End If
					End If
					Dim wst As Decimal = p1.X - 4
					' The label is pulled left so its text does not run past the chart's right
					' edge.
					If wst + ws.Width > (r.Right) Then
						wst = r.Right - ws.Width - 8
					End If
					b.Add(New ChartDates(New InfantWeight(0, Convert.ToDateTime(dt.Rows(k)("datestamp"), _ci), _
					CDec(dt.Rows(k)("age")), CDec(dt.Rows(k)("weight"))), New PointF(wst, ht)))
					doit = False
				Next
				Dim wc As ChartDates
				' Drawn last, after all segments and dots.
				For Each wc In b
					g.DrawString(wc.Weight.Weight & " lbs.", fntCaption, Brushes.Black, wc.Point1)
				Next
			End If

			fntCaption.Dispose()
			pn.Dispose()
			br.Dispose()
		Catch ex As Exception
			Dim er As New ErrorForm(ex, "Draw Weight Chart")
			er.ShowDialog()
		End Try

	End Sub

	Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
		' Painting is skipped while Load is filling dt.
		If Not loading Then DrawGraph(e.Graphics)
	End Sub

	Private Sub InfantWeight_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		' Keeps the buttons a fixed distance from the bottom-right corner and stretches GroupBox1.
		' The panel is invalidated because DrawGraph sizes the chart from Panel1's client area.
		Me.Button1.Top = Me.Height - 66
		Me.Button1.Left = Me.Width - 94
		Me.Button2.Top = Me.Height - 66
		Me.Button2.Left = Me.Width - 174
		Me.GroupBox1.Width = Me.Width - 22
		Me.GroupBox1.Height = Me.Height - 82
		Me.Panel1.Invalidate()
	End Sub

	''' <summary>
	''' DrawGraph reads this as the weight at the top of the chart.
	''' </summary>
	Public Property UpperRange() As Integer
		Get
			Return m_UpperRange
		End Get
		Set(ByVal Value As Integer)
			m_UpperRange = Value
		End Set
	End Property

	''' <summary>
	''' DrawGraph reads this as the weight at the bottom of the chart. Weights below it are drawn at
	''' zero height.
	''' </summary>
	Public Property LowerRange() As Integer
		Get
			Return m_LowerRange
		End Get
		Set(ByVal Value As Integer)
			m_LowerRange = Value
		End Set
	End Property

	''' <summary>
	''' The number of horizontal bands, and the divisor for the label step.
	''' </summary>
	Public Property HorzSections() As Integer
		Get
			Return m_HorzSections
		End Get
		Set(ByVal Value As Integer)
			m_HorzSections = Value
		End Set
	End Property

	Public Property GoalWeight() As Integer
		Get
			Return m_GoalWeight
		End Get
		Set(ByVal Value As Integer)
			m_GoalWeight = Value
		End Set
	End Property

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Me.Panel1.Invalidate()
	End Sub

	''' <summary>
	''' The footer is centred on the page width, 10px below the bottom margin, and the chart is
	''' drawn after it. HasMorePages is left False, so one page is printed.
	''' </summary>
	Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		'Writes the Footer
		Dim strFormat As String
		Dim newFont As New Font("Tahoma", 10, FontStyle.Regular, GraphicsUnit.Point)

		Dim g As Graphics = e.Graphics
		Dim marginBounds As Rectangle = e.MarginBounds

		Dim sze As SizeF
		With e
			strFormat = "Printed on " & Date.Now.ToShortDateString & " at " & Date.Now.ToShortTimeString & " by GalsaLia!™ Software (www.clinicsoft.example)"
			sze = e.Graphics.MeasureString(strFormat, newFont)
			.Graphics.DrawString(strFormat, newFont, Brushes.Black, (.PageBounds.Width - sze.Width) / 2, .MarginBounds.Bottom + 10)
		End With
		newFont.Dispose()

		DrawGraph(e.Graphics, True)
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			' The chosen printer settings are copied to PrintDocument1 before Print, which raises
			' PrintPage.
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.Print()
		End If

	End Sub

	Private Sub dtpStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' Reloads dt from the database before repainting, so the chart shows current rows.
		RefreshDataTable()
		Me.Panel1.Invalidate()
	End Sub

	Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' Only repaints. The data is not reloaded.
		Me.Panel1.Invalidate()
	End Sub

End Class
