' Turns a cumulative score into an honor level, a rank and progress figures, and puts them on the
' form's labels, picture boxes and progress bar. calHonor_and_Prog2 maps a score to a HonorProg
' holding the honor level and the points left to the next level. UpdateProgressBarRankProgres2,
' UpdateRankPoints2 and updateRankPictureBox2 take that honor, plus the raw score, and choose the
' matching bar scale, points-to-next-rank text and rank images. The versions without the 2 suffix
' use thresholds one third as large. Every display change goes through a D_ setter, which moves
' the write onto the UI thread, so the update methods can run on a worker thread.
Imports Gecko

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Splits the score into tiers whose step grows: 150 points per honor up to 3000, then 450 up
	''' to 12000, 600 up to 18000, 900 up to 27000, 1200 up to 39000, 3000 up to 69000, 6000 up to
	''' 129000 and 12000 up to 249000. Each tier subtracts its start, divides by its step and adds
	''' the honor reached at its start (20, 40, 50, 60, 70, 80, 90). Honor therefore climbs to 100
	''' at 249000 and stays there. PointsNextLevel is the distance to the next multiple of the step.
	''' </summary>
	Private Function calHonor_and_Prog2(ByVal score As Integer) As HonorProg
		If score <= 3000 Then
			Dim temp As Integer = 0
			' Finds the first multiple of 150 strictly above the score; for example 2500 gives
			' 2550. A negative score leaves temp at 0.
			While temp <= score
				temp += 150
			End While
			calHonor_and_Prog2.Honor = score \ 150
			' Below 2400, honor is floored at 15 and the next level is counted toward 2400 rather
			' than the next 150 step. Score 1000 gives honor 15 and 1400 points left. Negative
			' scores also land here and get more than 2400 points left.
			If calHonor_and_Prog2.Honor <= 15 Then
				calHonor_and_Prog2.Honor = 15
				temp = 2400
			End If
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			' At exactly 3000, honor is 20 and the loop's 150 belongs to the finished tier. The
			' distance is replaced by the next tier's full 450 step.
			If score = 3000 Then
				calHonor_and_Prog2.PointsNextLevel = 450
			End If
			Return calHonor_and_Prog2
		ElseIf score <= 12000 Then
			' Rebased into this tier, score runs from 1 to 9000. Example: 4000 becomes 1000, honor
			' is 1000\450 = 2, plus 20 = 22, the next multiple is 1350, so 350 points are left.
			score = score - 3000
			Dim temp As Integer = 0
			While temp <= score
				temp += 450
			End While
			calHonor_and_Prog2.Honor = score \ 450
			' Less than one step into the tier, the next level is one full step away from the tier
			' start.
			If calHonor_and_Prog2.Honor = 0 Then
				temp = 450
			End If
			calHonor_and_Prog2.Honor = calHonor_and_Prog2.Honor + 20
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			' At the top of the tier (12000), honor becomes 40 and the distance becomes the next
			' tier's 600 step. This matches the 599 the next branch gives for 12001.
			If score = 9000 Then
				calHonor_and_Prog2.PointsNextLevel = 600
			End If
			Return calHonor_and_Prog2
		ElseIf score <= 18000 Then
			' Same scheme with 600-point steps from 12000. Score 18000 is 6000 into the tier, so
			' honor is 50 and the distance is the next tier's 900.
			score = score - 12000
			Dim temp As Integer = 0
			While temp <= score
				temp += 600
			End While
			calHonor_and_Prog2.Honor = score \ 600
			If calHonor_and_Prog2.Honor = 0 Then
				temp = 600
			End If
			calHonor_and_Prog2.Honor = calHonor_and_Prog2.Honor + 40
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			If score = 6000 Then
				calHonor_and_Prog2.PointsNextLevel = 900
			End If
			Return calHonor_and_Prog2
		ElseIf score <= 27000 Then
			' Uses 900-point steps from 18000. For example, 20000 is 2000 in: honor 2 + 50 = 52,
			' next multiple 2700, so 700 left.
			score = score - 18000
			Dim temp As Integer = 0
			While temp <= score
				temp += 900
			End While
			calHonor_and_Prog2.Honor = score \ 900
			If calHonor_and_Prog2.Honor = 0 Then
				temp = 900
			End If
			calHonor_and_Prog2.Honor = calHonor_and_Prog2.Honor + 50
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			If score = 9000 Then
				calHonor_and_Prog2.PointsNextLevel = 1200
			End If
			Return calHonor_and_Prog2
		ElseIf score <= 39000 Then
			' Uses 1200-point steps from 27000. Score 39000 is 12000 in, giving honor 70 and the
			' next tier's 3000 step.
			score = score - 27000
			Dim temp As Integer = 0
			While temp <= score
				temp += 1200
			End While
			calHonor_and_Prog2.Honor = score \ 1200
			If calHonor_and_Prog2.Honor = 0 Then
				temp = 1200
			End If
			calHonor_and_Prog2.Honor = calHonor_and_Prog2.Honor + 60
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			If score = 12000 Then
				calHonor_and_Prog2.PointsNextLevel = 3000
			End If
			Return calHonor_and_Prog2
		ElseIf score <= 69000 Then
			' Uses 3000-point steps from 39000. At 69000 honor reaches 80 and the distance becomes
			' 6000.
			score = score - 39000
			Dim temp As Integer = 0
			While temp <= score
				temp += 3000
			End While
			calHonor_and_Prog2.Honor = score \ 3000
			If calHonor_and_Prog2.Honor = 0 Then
				temp = 3000
			End If
			calHonor_and_Prog2.Honor = calHonor_and_Prog2.Honor + 70
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			If score = 30000 Then
				calHonor_and_Prog2.PointsNextLevel = 6000
			End If
			Return calHonor_and_Prog2
		ElseIf score <= 129000 Then
			' Uses 6000-point steps from 69000. At 129000 honor reaches 90 and the distance
			' becomes 12000.
			score = score - 69000
			Dim temp As Integer = 0
			While temp <= score
				temp += 6000
			End While
			calHonor_and_Prog2.Honor = score \ 6000
			If calHonor_and_Prog2.Honor = 0 Then
				temp = 6000
			End If
			calHonor_and_Prog2.Honor = calHonor_and_Prog2.Honor + 80
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			If score = 60000 Then
				calHonor_and_Prog2.PointsNextLevel = 12000
			End If
			Return calHonor_and_Prog2
		ElseIf score <= 249000 Then
			' Uses 12000-point steps from 129000. At 249000 honor reaches 100 with 0 points left,
			' the same result as any higher score.
			score = score - 129000
			Dim temp As Integer = 0
			While temp <= score
				temp += 12000
			End While
			calHonor_and_Prog2.Honor = score \ 12000
			If calHonor_and_Prog2.Honor = 0 Then
				temp = 12000
			End If
			calHonor_and_Prog2.Honor = calHonor_and_Prog2.Honor + 90
			calHonor_and_Prog2.PointsNextLevel = (temp - score)
			If score = 120000 Then
				calHonor_and_Prog2.PointsNextLevel = 0
			End If
			Return calHonor_and_Prog2
		ElseIf score > 249000 Then
			calHonor_and_Prog2.Honor = 100
			calHonor_and_Prog2.PointsNextLevel = 0
			Return calHonor_and_Prog2
		End If
	End Function

	''' <summary>
	''' Shows the points earned inside the current honor step. Maximum is the step length for the
	''' honor band, and Value is that length minus nextlevelpoint. Maximum is written before Value
	''' so the value is checked against the new range. nextlevelpoint must lie between 0 and the
	''' band length, or the ProgressBar rejects it with an ArgumentOutOfRangeException.
	''' </summary>
	Private Sub UpdateProgressBarRankProgres(ByVal honor As Integer, ByVal nextlevelpoint As Integer)
		' Band lengths here are one third of those in UpdateProgressBarRankProgres2: 800 up to
		' honor 15, then 50, 150, 200, 300, 400, 1000, 2000 and 4000.
		If honor < 20 Then
			If honor <= 15 Then
				D_ProgressBarRankProg_Maximum(800)
				D_ProgressBarRankProg_Value(800 - nextlevelpoint)
				D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
			Else
				D_ProgressBarRankProg_Maximum(50)
				D_ProgressBarRankProg_Value(50 - nextlevelpoint)
				D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
			End If
		ElseIf honor < 40 Then
			D_ProgressBarRankProg_Maximum(150)
			D_ProgressBarRankProg_Value(150 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 50 Then
			D_ProgressBarRankProg_Maximum(200)
			D_ProgressBarRankProg_Value(200 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 60 Then
			D_ProgressBarRankProg_Maximum(300)
			D_ProgressBarRankProg_Value(300 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 70 Then
			D_ProgressBarRankProg_Maximum(400)
			D_ProgressBarRankProg_Value(400 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 80 Then
			D_ProgressBarRankProg_Maximum(1000)
			D_ProgressBarRankProg_Value(1000 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 90 Then
			D_ProgressBarRankProg_Maximum(2000)
			D_ProgressBarRankProg_Value(2000 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 100 Then
			D_ProgressBarRankProg_Maximum(4000)
			D_ProgressBarRankProg_Value(4000 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor >= 100 Then
			' From honor 100 the bar is shown full, whatever nextlevelpoint holds.
			D_ProgressBarRankProg_Maximum(100)
			D_ProgressBarRankProg_Value(100)
			D_LabelPointNextLevel("Maximum Honor reached")
		End If
	End Sub

	''' <summary>
	''' Band lengths equal the steps calHonor_and_Prog2 uses, so its PointsNextLevel fits the bar.
	''' Honor 15 at score 1000 has 1400 left and shows 1000 of 2400. Honor 22 at score 4000 has 350
	''' left and shows 100 of 450.
	''' </summary>
	Private Sub UpdateProgressBarRankProgres2(ByVal honor As Integer, ByVal nextlevelpoint As Integer)
		If honor < 20 Then
			' Honor 15 stands for every score below 2400, so the bar spans 0 to 2400 rather than
			' one 150 step.
			If honor <= 15 Then
				D_ProgressBarRankProg_Maximum(2400)
				D_ProgressBarRankProg_Value(2400 - nextlevelpoint)
				D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
			Else
				' Honor 16 to 19 means scores 2400 to 2999, where each level is 150 points.
				D_ProgressBarRankProg_Maximum(150)
				D_ProgressBarRankProg_Value(150 - nextlevelpoint)
				D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
			End If
		ElseIf honor < 40 Then
			' At exactly honor 20 (score 3000), PointsNextLevel is 450, so the bar starts empty.
			D_ProgressBarRankProg_Maximum(450)
			D_ProgressBarRankProg_Value(450 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 50 Then
			D_ProgressBarRankProg_Maximum(600)
			D_ProgressBarRankProg_Value(600 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 60 Then
			D_ProgressBarRankProg_Maximum(900)
			D_ProgressBarRankProg_Value(900 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 70 Then
			D_ProgressBarRankProg_Maximum(1200)
			D_ProgressBarRankProg_Value(1200 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 80 Then
			D_ProgressBarRankProg_Maximum(3000)
			D_ProgressBarRankProg_Value(3000 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 90 Then
			D_ProgressBarRankProg_Maximum(6000)
			D_ProgressBarRankProg_Value(6000 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor < 100 Then
			D_ProgressBarRankProg_Maximum(12000)
			D_ProgressBarRankProg_Value(12000 - nextlevelpoint)
			D_LabelPointNextLevel(nextlevelpoint & " points to increase honor")
		ElseIf honor >= 100 Then
			D_ProgressBarRankProg_Maximum(100)
			D_ProgressBarRankProg_Value(100)
			D_LabelPointNextLevel("Maximum Honor reached")
		End If
	End Sub

	''' <summary>
	''' Shows how many points remain to the next rank. The two lowest ranks are chosen by score, the
	''' rest by honor band, and each threshold is one third of the one in UpdateRankPoints2.
	''' </summary>
	Private Sub UpdateRankPoints(ByVal honor As Integer, ByVal score As Integer)
		If score < 200 Then
			Dim pointsNextRank As Integer = 200 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf score < 700 Then
			Dim pointsNextRank As Integer = 700 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor <= 15 Then
			Dim pointsNextRank As Integer = 800 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 20 Then
			Dim pointsNextRank As Integer = 1000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 25 Then
			Dim pointsNextRank As Integer = 1750 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 30 Then
			Dim pointsNextRank As Integer = 2500 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 40 Then
			Dim pointsNextRank As Integer = 4000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 50 Then
			Dim pointsNextRank As Integer = 6000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 60 Then
			Dim pointsNextRank As Integer = 9000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 70 Then
			Dim pointsNextRank As Integer = 13000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 80 Then
			Dim pointsNextRank As Integer = 23000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 90 Then
			Dim pointsNextRank As Integer = 43000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 100 Then
			Dim pointsNextRank As Integer = 83000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor >= 100 Then
			D_LabelPointsNextRank("Maximum Rank Reached")
		End If
	End Sub


	''' <summary>
	''' From honor 20 up, the rank boundaries coincide with calHonor_and_Prog2's honor thresholds:
	''' honor 25 starts at 3000 + 5 × 450 = 5250, honor 30 at 7500, honor 40 at 12000, and so on up
	''' to honor 100 at 249000. Example: score 6000 gives honor 26, so 7500 − 6000 = 1500 points to
	''' the next rank.
	''' </summary>
	Private Sub UpdateRankPoints2(ByVal honor As Integer, ByVal score As Integer)
		' The first two ranks are decided by score alone, before honor is looked at.
		If score < 600 Then
			Dim pointsNextRank As Integer = 600 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf score < 2100 Then
			Dim pointsNextRank As Integer = 2100 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 20 Then
			Dim pointsNextRank As Integer = 3000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 25 Then
			Dim pointsNextRank As Integer = 5250 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 30 Then
			Dim pointsNextRank As Integer = 7500 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 40 Then
			Dim pointsNextRank As Integer = 12000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 50 Then
			Dim pointsNextRank As Integer = 18000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 60 Then
			Dim pointsNextRank As Integer = 27000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 70 Then
			Dim pointsNextRank As Integer = 39000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 80 Then
			Dim pointsNextRank As Integer = 69000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 90 Then
			Dim pointsNextRank As Integer = 129000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor < 100 Then
			Dim pointsNextRank As Integer = 249000 - score
			D_LabelPointsNextRank("Points to next Rank: " + pointsNextRank.ToString)
		ElseIf honor >= 100 Then
			D_LabelPointsNextRank("Maximum Rank Reached")
		End If
	End Sub

	''' <summary>
	''' Shows the current and next rank image and name. ImageListRank index 12 is the Recruit image
	''' and indexes 0 to 11 follow the rank ladder. Each next-rank picture is one index above the
	''' current one.
	''' </summary>
	Private Sub updateRankPictureBox(ByVal honor As Integer, ByVal score As Integer)
		' In the lowest honor band the rank depends on score. Each match returns at once, because
		' falling through would reach the honor < 20 branch and overwrite the result with Private
		' First Class.
		If honor <= 15 Then
			If score < 200 Then
				D_PictureBoxCurrentRankP(ImageListRank.Images.Item(12))
				D_PictureBoxNextRank(ImageListRank.Images.Item(0))
				D_LabelRank("Rank: Recruit")
				D_LabelNextRank("Private")
				Return
			ElseIf score < 700 Then
				D_PictureBoxCurrentRankP(ImageListRank.Images.Item(0))
				D_PictureBoxNextRank(ImageListRank.Images.Item(1))
				D_LabelRank("Rank: Private")
				D_LabelNextRank("Private First Class")
				Return
			ElseIf score < 950 Then
				D_PictureBoxCurrentRankP(ImageListRank.Images.Item(1))
				D_PictureBoxNextRank(ImageListRank.Images.Item(2))
				D_LabelRank("Rank: Private First Class")
				D_LabelNextRank("Specialist")
				Return
			End If
		End If
		' Scores of 950 or more with honor at or below 15 fall through to here and also show
		' Private First Class.
		If honor < 20 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(1))
			D_PictureBoxNextRank(ImageListRank.Images.Item(2))
			D_LabelRank("Rank: Private First Class")
			D_LabelNextRank("Specialist")
		ElseIf honor < 25 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(2))
			D_PictureBoxNextRank(ImageListRank.Images.Item(3))
			D_LabelRank("Rank: Specialist")
			D_LabelNextRank("Corporal")
		ElseIf honor < 30 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(3))
			D_PictureBoxNextRank(ImageListRank.Images.Item(4))
			D_LabelRank("Rank: Corporal")
			D_LabelNextRank("Sergeant")
		ElseIf honor < 40 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(4))
			D_PictureBoxNextRank(ImageListRank.Images.Item(5))
			D_LabelRank("Rank: Sergeant")
			D_LabelNextRank("Staff Sergeant")
		ElseIf honor < 50 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(5))
			D_PictureBoxNextRank(ImageListRank.Images.Item(6))
			D_LabelRank("Rank: Staff Sergeant")
			D_LabelNextRank("Sergeant First Class")
		ElseIf honor < 60 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(6))
			D_PictureBoxNextRank(ImageListRank.Images.Item(7))
			D_LabelRank("Rank: Sergeant First Class")
			D_LabelNextRank("Master Sergeant")
		ElseIf honor < 70 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(7))
			D_PictureBoxNextRank(ImageListRank.Images.Item(8))
			D_LabelRank("Rank: Master Sergeant")
			D_LabelNextRank("First Sergeant")
		ElseIf honor < 80 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(8))
			D_PictureBoxNextRank(ImageListRank.Images.Item(9))
			D_LabelRank("Rank: First Sergeant")
			D_LabelNextRank("Sergeant Major")
		ElseIf honor < 90 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(9))
			D_PictureBoxNextRank(ImageListRank.Images.Item(10))
			D_LabelRank("Rank: Sergeant Major")
			D_LabelNextRank("Command Sergeant Major")
		ElseIf honor < 100 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(10))
			D_PictureBoxNextRank(ImageListRank.Images.Item(11))
			D_LabelRank("Rank: Command Sergeant Major")
			D_LabelNextRank("Sergeant Major of AA")
		ElseIf honor >= 100 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(11))
			D_PictureBoxNextRank(ImageListRank.Images.Item(11))
			D_LabelRank("Rank: Sergeant Major of AA")
			D_LabelNextRank("Sergeant Major of AA")
		End If
	End Sub
	''' <summary>
	''' Uses the same ladder as updateRankPictureBox, with score cut-offs three times larger (600,
	''' 2100, 2850). The 600 and 2100 match the first cut-offs in UpdateRankPoints2.
	''' </summary>
	Private Sub updateRankPictureBox2(ByVal honor As Integer, ByVal score As Integer)
		' When honor comes from calHonor_and_Prog2, honor at or below 15 means a score below 2400,
		' so the 2850 check passes whenever the earlier ones fail. Either way the result is
		' Private First Class, as in the honor < 20 branch.
		If honor <= 15 Then
			If score < 600 Then
				D_PictureBoxCurrentRankP(ImageListRank.Images.Item(12))
				D_PictureBoxNextRank(ImageListRank.Images.Item(0))
				D_LabelRank("Rank: Recruit")
				D_LabelNextRank("Private")
				Return
			ElseIf score < 2100 Then
				D_PictureBoxCurrentRankP(ImageListRank.Images.Item(0))
				D_PictureBoxNextRank(ImageListRank.Images.Item(1))
				D_LabelRank("Rank: Private")
				D_LabelNextRank("Private First Class")
				Return
			ElseIf score < 2850 Then
				D_PictureBoxCurrentRankP(ImageListRank.Images.Item(1))
				D_PictureBoxNextRank(ImageListRank.Images.Item(2))
				D_LabelRank("Rank: Private First Class")
				D_LabelNextRank("Specialist")
				Return
			End If
		End If
		If honor < 20 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(1))
			D_PictureBoxNextRank(ImageListRank.Images.Item(2))
			D_LabelRank("Rank: Private First Class")
			D_LabelNextRank("Specialist")
		ElseIf honor < 25 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(2))
			D_PictureBoxNextRank(ImageListRank.Images.Item(3))
			D_LabelRank("Rank: Specialist")
			D_LabelNextRank("Corporal")
		ElseIf honor < 30 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(3))
			D_PictureBoxNextRank(ImageListRank.Images.Item(4))
			D_LabelRank("Rank: Corporal")
			D_LabelNextRank("Sergeant")
		ElseIf honor < 40 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(4))
			D_PictureBoxNextRank(ImageListRank.Images.Item(5))
			D_LabelRank("Rank: Sergeant")
			D_LabelNextRank("Staff Sergeant")
		ElseIf honor < 50 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(5))
			D_PictureBoxNextRank(ImageListRank.Images.Item(6))
			D_LabelRank("Rank: Staff Sergeant")
			D_LabelNextRank("Sergeant First Class")
		ElseIf honor < 60 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(6))
			D_PictureBoxNextRank(ImageListRank.Images.Item(7))
			D_LabelRank("Rank: Sergeant First Class")
			D_LabelNextRank("Master Sergeant")
		ElseIf honor < 70 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(7))
			D_PictureBoxNextRank(ImageListRank.Images.Item(8))
			D_LabelRank("Rank: Master Sergeant")
			D_LabelNextRank("First Sergeant")
		ElseIf honor < 80 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(8))
			D_PictureBoxNextRank(ImageListRank.Images.Item(9))
			D_LabelRank("Rank: First Sergeant")
			D_LabelNextRank("Sergeant Major")
		ElseIf honor < 90 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(9))
			D_PictureBoxNextRank(ImageListRank.Images.Item(10))
			D_LabelRank("Rank: Sergeant Major")
			D_LabelNextRank("Command Sergeant Major")
		ElseIf honor < 100 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(10))
			D_PictureBoxNextRank(ImageListRank.Images.Item(11))
			D_LabelRank("Rank: Command Sergeant Major")
			D_LabelNextRank("Sergeant Major of AA")
		ElseIf honor >= 100 Then
			D_PictureBoxCurrentRankP(ImageListRank.Images.Item(11))
			D_PictureBoxNextRank(ImageListRank.Images.Item(11))
			D_LabelRank("Rank: Sergeant Major of AA")
			D_LabelNextRank("Sergeant Major of AA")
		End If
	End Sub

	''' <summary>
	''' Writes the label from any thread. Off the UI thread, InvokeRequired is true, so the method
	''' wraps itself in a delegate and Me.Invoke runs it again on the UI thread, where the direct
	''' assignment happens. Invoke blocks the caller until the write has finished.
	''' </summary>
	Public Sub D_LabelTotalScore(ByVal texto As String)
		If LabelTotalScore.InvokeRequired Then
			Dim d As New D_LabelTotalScoreCallBack(AddressOf D_LabelTotalScore)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelTotalScore.Text = texto
		End If
	End Sub

	''' <summary>
	''' The same self-reinvoking pattern repeats for each control below; only the control, the
	''' delegate type and the property written change.
	''' </summary>
	Public Sub D_LabelTotalGoal(ByVal texto As String)
		If LabelTotalGoal.InvokeRequired Then
			Dim d As New D_LabelTotalGoalCallBack(AddressOf D_LabelTotalGoal)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelTotalGoal.Text = texto
		End If
	End Sub

	Public Sub D_LabelTotalLeader(ByVal texto As String)
		If LabelTotalLeader.InvokeRequired Then
			Dim d As New D_LabelTotalLeaderCallBack(AddressOf D_LabelTotalLeader)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelTotalLeader.Text = texto
		End If
	End Sub

	Public Sub D_LabelTotalEnemy(ByVal texto As String)
		If LabelTotalEnemy.InvokeRequired Then
			Dim d As New D_LabelTotalEnemyCallBack(AddressOf D_LabelTotalEnemy)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelTotalEnemy.Text = texto
		End If
	End Sub

	Public Sub D_LabelTotalKIA(ByVal texto As String)
		If LabelTotalKIA.InvokeRequired Then
			Dim d As New D_LabelTotalKIACallBack(AddressOf D_LabelTotalKIA)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelTotalKIA.Text = texto
		End If
	End Sub

	Public Sub D_LabelTotalRoe(ByVal texto As String)
		If LabelTotalRoe.InvokeRequired Then
			Dim d As New D_LabelTotalRoeCallBack(AddressOf D_LabelTotalRoe)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelTotalRoe.Text = texto
		End If
	End Sub

	Public Sub D_LabelRank(ByVal texto As String)
		If LabelRank.InvokeRequired Then
			Dim d As New D_LabelRankCallBack(AddressOf D_LabelRank)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelRank.Text = texto
		End If
	End Sub

	Public Sub D_LabelNextRank(ByVal texto As String)
		If LabelNextRank.InvokeRequired Then
			Dim d As New D_LabelNextRankCallBack(AddressOf D_LabelNextRank)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelNextRank.Text = texto
		End If
	End Sub

	''' <summary>
	''' The Image passed in is handed through Invoke as the single argument and assigned to the
	''' picture box on the UI thread.
	''' </summary>
	Public Sub D_PictureBoxCurrentRankP(ByVal Imagen As Image)
		If PictureBoxCurrentRankP.InvokeRequired Then
			Dim d As New D_PictureBoxCurrentRankPCallBack(AddressOf D_PictureBoxCurrentRankP)
			Me.Invoke(d, New Object() {Imagen})
		Else
			PictureBoxCurrentRankP.Image = Imagen
		End If
	End Sub

	Public Sub D_PictureBoxNextRank(ByVal Imagen As Image)
		If PictureBoxNextRank.InvokeRequired Then
			Dim d As New D_PictureBoxNextRankCallBack(AddressOf D_PictureBoxNextRank)
			Me.Invoke(d, New Object() {Imagen})
		Else
			PictureBoxNextRank.Image = Imagen
		End If
	End Sub

	Public Sub D_LabelPointNextLevel(ByVal texto As String)
		If LabelPointNextLevel.InvokeRequired Then
			Dim d As New D_LabelPointNextLevelCallBack(AddressOf D_LabelPointNextLevel)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelPointNextLevel.Text = texto
		End If
	End Sub

	''' <summary>
	''' Every progress-bar update calls this before D_ProgressBarRankProg_Value, so the value is
	''' checked against the new Maximum.
	''' </summary>
	Public Sub D_ProgressBarRankProg_Maximum(ByVal Entero As Integer)
		If ProgressBarRankProg.InvokeRequired Then
			Dim d As New D_ProgressBarRankProg_MaximumCallBack(AddressOf D_ProgressBarRankProg_Maximum)
			Me.Invoke(d, New Object() {Entero})
		Else
			ProgressBarRankProg.Maximum = Entero
		End If
	End Sub

	''' <summary>
	''' The integer is boxed into the Invoke argument array. The ProgressBar throws if the value
	''' lies outside Minimum to Maximum.
	''' </summary>
	Public Sub D_ProgressBarRankProg_Value(ByVal Entero As Integer)
		If ProgressBarRankProg.InvokeRequired Then
			Dim d As New D_ProgressBarRankProg_ValueCallBack(AddressOf D_ProgressBarRankProg_Value)
			Me.Invoke(d, New Object() {Entero})
		Else
			ProgressBarRankProg.Value = Entero
		End If
	End Sub

	''' <summary>
	''' Both UpdateRankPoints methods write through here. The thread check reads LabelHonor, a
	''' control on this same form, so Invoke still runs the write on the form's UI thread.
	''' </summary>
	Public Sub D_LabelPointsNextRank(ByVal texto As String)
		If LabelHonor.InvokeRequired Then
			Dim d As New D_LabelPointsNextRankCallBack(AddressOf D_LabelPointsNextRank)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelPointsNextRank.Text = texto
		End If
	End Sub

	''' <summary>
	''' Same marshalling as the other setters, writing the honor label's text.
	''' </summary>
	Public Sub D_LabelHonor(ByVal texto As String)
		If LabelHonor.InvokeRequired Then
			Dim d As New D_LabelHonorCallBack(AddressOf D_LabelHonor)
			Me.Invoke(d, New Object() {texto})
		Else
			LabelHonor.Text = texto
		End If
	End Sub
End Class
