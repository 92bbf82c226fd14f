Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Module bas共通処理

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' 機能      : 公差の許容差範囲
    ' 機能説明  :
    '            JIS B 0401-1986規格 公差許容差表より
    ' 作成       : 2003/02/01
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function 公差範囲(ByVal lng公差等級 As Long, ByVal byt寸法区分 As Byte) As Single
        ' Rows are keyed by grade 0 to 17, columns by size class 0 to 40. Any grade outside 0 to
        ' 17, or any size class above 40, matches nothing, and the result stays at 0. A Byte
        ' cannot be negative, so only the upper bound of the size class needs watching. Callers
        ' must treat 0 as "not in the table", never as a zero-width tolerance.
        Select Case lng公差等級
            ' Grade 0 holds the smallest widths in the function, and its class 0 result of 0.0008
            ' is the lowest non-zero value any input can produce. The result is a Single, so a
            ' caller gets the nearest Single to each literal, not the exact decimal. Comparing it
            ' for equality with a Double such as 0.0008 can therefore fail.
            Case 0
                ' Within every grade the width never decreases as the size class rises, and within
                ' every size class it rises with the grade. Keep both orderings when editing a
                ' value, or a coarser choice could yield a tighter tolerance.
                Select Case byt寸法区分
                    ' Size class 0 is always a single-class group of its own.
                    Case 0
                        公差範囲 = 0.0008
                    ' Worked example: grade 0 with class 2 reaches this group and returns 0.001,
                    ' the same as class 1. Grades 0 to 3 all group classes 1 and 2 this way, so in
                    ' those grades the result alone cannot tell the two classes apart.
                    Case 1, 2
                        公差範囲 = 0.001
                    ' Every grade from 0 to 17 lists classes 3 and 4 as one shared pair. Classes 1
                    ' and 2 are different: they split from grade 4 onward.
                    Case 3, 4
                        公差範囲 = 0.0012
                    ' In grades 0 to 2, classes 5 to 8 share one width. Grade 3 splits them into
                    ' 5,6 and 7,8. Copying a case list from one grade to another can silently
                    ' change the answer for class 7 or 8.
                    Case 5, 6, 7, 8
                        公差範囲 = 0.0015
                    ' Grade 0 with class 9 or 10 returns 0.002, one step above the 0.0015 shared
                    ' by classes 5 to 8.
                    Case 9, 10
                        公差範囲 = 0.002
                    Case 11, 12
                        公差範囲 = 0.0025
                    ' In every grade, classes 13 to 15 and 16 to 18 are the only three-class
                    ' groups. All the other groups from class 9 to class 40 are pairs.
                    Case 13, 14, 15
                        公差範囲 = 0.0035
                    ' Class 18 in grade 0 still gives 0.0045, and moving up to class 19 jumps to
                    ' 0.006. The result changes only where one group ends and the next begins, not
                    ' at every class.
                    Case 16, 17, 18
                        公差範囲 = 0.0045
                    ' Groups within one block never overlap. If two Case lists ever named the same
                    ' class, Select Case would use the first one listed, and the later entry would
                    ' never be reached.
                    Case 19, 20
                        公差範囲 = 0.006
                    Case 21, 22
                        公差範囲 = 0.007
                    Case 23, 24
                        公差範囲 = 0.008
                    Case 25, 26
                        公差範囲 = 0.009
                    Case 27, 28
                        公差範囲 = 0.01
                    Case 29, 30
                        公差範囲 = 0.011
                    Case 31, 32
                        公差範囲 = 0.013
                    Case 33, 34
                        公差範囲 = 0.015
                    ' In grade 0, class 36 returns 0.018 and class 37 returns 0.022, which shows
                    ' the step at a group boundary near the top of the range.
                    Case 35, 36
                        公差範囲 = 0.018
                    Case 37, 38
                        公差範囲 = 0.022
                    ' Classes 39 and 40 are the last group in every grade. Adding classes above 40
                    ' means adding a case to all eighteen grades, or the new classes return 0 in
                    ' the grades that lack it.
                    Case 39, 40
                        公差範囲 = 0.026
                End Select
            ' Grade 1 uses exactly the same class groups as grade 0, so the two blocks can be
            ' compared case by case. Class 7 here falls into the 5-to-8 group and returns 0.0025.
            Case 1
                ' Each inner Select looks only at the size class, because the outer branch has
                ' already fixed the grade. One inner block can be edited without touching the
                ' others, provided its groups still cover classes 0 to 40 without a gap.
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.0012
                    Case 1, 2
                        公差範囲 = 0.0015
                    Case 3, 4
                        公差範囲 = 0.002
                    ' Grade 1 returns 0.0025 for both class 5 and class 8. Grade 3 gives 0.006 and
                    ' 0.007 for those same classes, because it splits the group.
                    Case 5, 6, 7, 8
                        公差範囲 = 0.0025
                    Case 9, 10
                        公差範囲 = 0.003
                    Case 11, 12
                        公差範囲 = 0.004
                    Case 13, 14, 15
                        公差範囲 = 0.005
                    Case 16, 17, 18
                        公差範囲 = 0.007
                    Case 19, 20
                        公差範囲 = 0.008
                    Case 21, 22
                        公差範囲 = 0.009
                    Case 23, 24
                        公差範囲 = 0.01
                    Case 25, 26
                        公差範囲 = 0.011
                    ' Grade 1 with class 27 or 28 returns 0.013, against 0.01 in grade 0 and 0.018
                    ' in grade 2 for the same classes.
                    Case 27, 28
                        公差範囲 = 0.013
                    Case 29, 30
                        公差範囲 = 0.015
                    Case 31, 32
                        公差範囲 = 0.018
                    Case 33, 34
                        公差範囲 = 0.021
                    Case 35, 36
                        公差範囲 = 0.025
                    Case 37, 38
                        公差範囲 = 0.03
                    ' The top group of grade 1 returns 0.036, between the 0.026 of grade 0 and the
                    ' 0.05 of grade 2 for classes 39 and 40.
                    Case 39, 40
                        公差範囲 = 0.036
                End Select
            ' Grade 2 is the last row that still treats classes 5 to 8 as one group. Class 8
            ' returns 0.004 here but 0.007 in grade 3.
            Case 2
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.002
                    Case 1, 2
                        公差範囲 = 0.0025
                    ' Grade 2 with class 3 or 4 returns 0.003, the same value grade 3 gives for
                    ' class 0 alone.
                    Case 3, 4
                        公差範囲 = 0.003
                    Case 5, 6, 7, 8
                        公差範囲 = 0.004
                    Case 9, 10
                        公差範囲 = 0.005
                    Case 11, 12
                        公差範囲 = 0.006
                    Case 13, 14, 15
                        公差範囲 = 0.008
                    ' Grade 2 with class 17 returns 0.01, and classes 16 and 18 return that same
                    ' value.
                    Case 16, 17, 18
                        公差範囲 = 0.01
                    Case 19, 20
                        公差範囲 = 0.012
                    Case 21, 22
                        公差範囲 = 0.013
                    Case 23, 24
                        公差範囲 = 0.015
                    Case 25, 26
                        公差範囲 = 0.016
                    Case 27, 28
                        公差範囲 = 0.018
                    Case 29, 30
                        公差範囲 = 0.021
                    Case 31, 32
                        公差範囲 = 0.024
                    Case 33, 34
                        公差範囲 = 0.029
                    Case 35, 36
                        公差範囲 = 0.035
                    Case 37, 38
                        公差範囲 = 0.041
                    Case 39, 40
                        公差範囲 = 0.05
                End Select
            ' Grade 3 is the only grade that keeps classes 1 and 2 together while splitting
            ' classes 5 to 8 into two pairs.
            Case 3
                ' Grades 0 to 2 each have nineteen Case lines. Grade 3 has twenty, one more
                ' because it splits classes 5 to 8. Every grade from 4 up has twenty-one.
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.003
                    Case 1, 2
                        公差範囲 = 0.004
                    Case 3, 4
                        公差範囲 = 0.005
                    ' In grade 3, class 5 or 6 returns 0.006, and class 7 or 8 returns 0.007, one
                    ' step higher.
                    Case 5, 6
                        公差範囲 = 0.006
                    Case 7, 8
                        公差範囲 = 0.007
                    Case 9, 10
                        公差範囲 = 0.008
                    Case 11, 12
                        公差範囲 = 0.01
                    Case 13, 14, 15
                        公差範囲 = 0.012
                    ' Grade 3 with class 16, 17 or 18 returns 0.014. Grade 4 gives 0.02 for the
                    ' same group.
                    Case 16, 17, 18
                        公差範囲 = 0.014
                    Case 19, 20
                        公差範囲 = 0.016
                    Case 21, 22
                        公差範囲 = 0.018
                    Case 23, 24
                        公差範囲 = 0.02
                    Case 25, 26
                        公差範囲 = 0.022
                    Case 27, 28
                        公差範囲 = 0.025
                    Case 29, 30
                        公差範囲 = 0.028
                    ' Grade 3 with class 31 or 32 returns 0.033, close to one-third of the grade 5
                    ' top group value of 0.135, but no fixed factor links rows below grade 6.
                    Case 31, 32
                        公差範囲 = 0.033
                    Case 33, 34
                        公差範囲 = 0.039
                    Case 35, 36
                        公差範囲 = 0.046
                    Case 37, 38
                        公差範囲 = 0.055
                    Case 39, 40
                        公差範囲 = 0.068
                End Select
            ' From grade 4 onward, classes 1 and 2 each have their own width. For example, grade 4
            ' gives 0.005 for class 1 and 0.006 for class 2.
            Case 4
                ' From this grade onward, every row has the same twenty-one groups. Classes 0, 1
                ' and 2 each stand alone, then come the pairs 3–4, 5–6 and 7–8, then the same
                ' fifteen groups from class 9 to 40 that grades 0 to 3 use.
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.004
                    Case 1
                        公差範囲 = 0.005
                    Case 2
                        公差範囲 = 0.006
                    Case 3, 4
                        公差範囲 = 0.008
                    ' Grade 4 with class 6 returns 0.009. Moving to class 7 steps up to 0.011.
                    Case 5, 6
                        公差範囲 = 0.009
                    Case 7, 8
                        公差範囲 = 0.011
                    Case 9, 10
                        公差範囲 = 0.013
                    Case 11, 12
                        公差範囲 = 0.015
                    Case 13, 14, 15
                        公差範囲 = 0.018
                    Case 16, 17, 18
                        公差範囲 = 0.02
                    Case 19, 20
                        公差範囲 = 0.023
                    ' Grade 4 with class 21 or 22 returns 0.025, the same number grade 3 gives for
                    ' classes 37 and 38 one grade lower.
                    Case 21, 22
                        公差範囲 = 0.025
                    Case 23, 24
                        公差範囲 = 0.027
                    Case 25, 26
                        公差範囲 = 0.032
                    Case 27, 28
                        公差範囲 = 0.036
                    Case 29, 30
                        公差範囲 = 0.04
                    Case 31, 32
                        公差範囲 = 0.047
                    Case 33, 34
                        公差範囲 = 0.055
                    Case 35, 36
                        公差範囲 = 0.065
                    Case 37, 38
                        公差範囲 = 0.078
                    ' The top group of grade 4 returns 0.096.
                    Case 39, 40
                        公差範囲 = 0.096
                End Select
            ' The tenfold check in the grade 6 comment does not hold for grade 5 and below. Grade
            ' 5 class 1 is 0.008, but grade 10 class 1 is 0.075, not 0.08. Values in grades 0 to 5
            ' must be checked on their own.
            Case 5
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.006
                    Case 1
                        公差範囲 = 0.008
                    Case 2
                        公差範囲 = 0.009
                    Case 3, 4
                        公差範囲 = 0.011
                    ' Grade 5 with class 5 or 6 returns 0.013, and class 7 or 8 returns 0.016.
                    Case 5, 6
                        公差範囲 = 0.013
                    Case 7, 8
                        公差範囲 = 0.016
                    Case 9, 10
                        公差範囲 = 0.019
                    Case 11, 12
                        公差範囲 = 0.022
                    Case 13, 14, 15
                        公差範囲 = 0.025
                    Case 16, 17, 18
                        公差範囲 = 0.029
                    Case 19, 20
                        公差範囲 = 0.032
                    Case 21, 22
                        公差範囲 = 0.036
                    Case 23, 24
                        公差範囲 = 0.04
                    Case 25, 26
                        公差範囲 = 0.044
                    Case 27, 28
                        公差範囲 = 0.05
                    Case 29, 30
                        公差範囲 = 0.056
                    Case 31, 32
                        公差範囲 = 0.066
                    Case 33, 34
                        公差範囲 = 0.078
                    Case 35, 36
                        公差範囲 = 0.092
                    Case 37, 38
                        公差範囲 = 0.11
                    ' The grade 5 top group returns 0.135, and the grade 6 top group jumps to
                    ' 0.21.
                    Case 39, 40
                        公差範囲 = 0.135
                End Select
            ' From grade 6 on, each row is ten times the row five grades lower. Grade 6 class 0 is
            ' 0.01 and grade 11 class 0 is 0.1; grade 6 classes 39 and 40 are 0.21 and grade 11
            ' gives 2.1. This makes a quick check after changing any value in grades 6 to 17.
            Case 6
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.01
                    Case 1
                        公差範囲 = 0.012
                    ' Class 2 gives 0.015 in grade 6, and ten times that, 0.15, is the grade 11
                    ' entry for class 2.
                    Case 2
                        公差範囲 = 0.015
                    Case 3, 4
                        公差範囲 = 0.018
                    Case 5, 6
                        公差範囲 = 0.021
                    Case 7, 8
                        公差範囲 = 0.025
                    Case 9, 10
                        公差範囲 = 0.03
                    Case 11, 12
                        公差範囲 = 0.035
                    ' Grade 6 with class 13, 14 or 15 returns 0.04. Grade 11 gives 0.4 and grade
                    ' 16 gives 4 for the same group.
                    Case 13, 14, 15
                        公差範囲 = 0.04
                    Case 16, 17, 18
                        公差範囲 = 0.046
                    Case 19, 20
                        公差範囲 = 0.052
                    Case 21, 22
                        公差範囲 = 0.057
                    Case 23, 24
                        公差範囲 = 0.063
                    Case 25, 26
                        公差範囲 = 0.07
                    Case 27, 28
                        公差範囲 = 0.08
                    Case 29, 30
                        公差範囲 = 0.09
                    ' Classes 31 and 32 give 0.105 here and 1.05 in grade 11. It is a good entry
                    ' for checking the tenfold rule on a value with three decimal places.
                    Case 31, 32
                        公差範囲 = 0.105
                    Case 33, 34
                        公差範囲 = 0.125
                    Case 35, 36
                        公差範囲 = 0.15
                    Case 37, 38
                        公差範囲 = 0.175
                    Case 39, 40
                        公差範囲 = 0.21
                End Select
            ' Worked example: grade 7 with size class 10 falls in the 9,10 group and returns
            ' 0.046. The same class in grade 12 returns 0.46, and in grade 17 it returns 4.6.
            Case 7
                ' Grade 7 returns 0.018 for class 1 and 0.022 for class 2, so the two classes that
                ' stand alone from grade 4 on differ by 0.004 here.
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.014
                    Case 1
                        公差範囲 = 0.018
                    Case 2
                        公差範囲 = 0.022
                    Case 3, 4
                        公差範囲 = 0.027
                    Case 5, 6
                        公差範囲 = 0.033
                    Case 7, 8
                        公差範囲 = 0.039
                    Case 9, 10
                        公差範囲 = 0.046
                    Case 11, 12
                        公差範囲 = 0.054
                    Case 13, 14, 15
                        公差範囲 = 0.063
                    Case 16, 17, 18
                        公差範囲 = 0.072
                    ' Grade 7 with class 19 or 20 returns 0.081, and grade 17 returns 8.1, a
                    ' hundred times larger across two steps of the tenfold rule.
                    Case 19, 20
                        公差範囲 = 0.081
                    Case 21, 22
                        公差範囲 = 0.089
                    Case 23, 24
                        公差範囲 = 0.097
                    Case 25, 26
                        公差範囲 = 0.11
                    Case 27, 28
                        公差範囲 = 0.125
                    Case 29, 30
                        公差範囲 = 0.14
                    Case 31, 32
                        公差範囲 = 0.165
                    Case 33, 34
                        公差範囲 = 0.195
                    Case 35, 36
                        公差範囲 = 0.23
                    Case 37, 38
                        公差範囲 = 0.28
                    ' The grade 7 top group returns 0.33. It is mirrored by 3.3 in grade 12 and 33
                    ' in grade 17.
                    Case 39, 40
                        公差範囲 = 0.33
                End Select
            ' Grade 8 is the partner of grade 13 under the tenfold rule. Class 13, 14 or 15 gives
            ' 0.1 here and 1 there.
            Case 8
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.025
                    Case 1
                        公差範囲 = 0.03
                    Case 2
                        公差範囲 = 0.036
                    Case 3, 4
                        公差範囲 = 0.043
                    Case 5, 6
                        公差範囲 = 0.052
                    Case 7, 8
                        公差範囲 = 0.062
                    Case 9, 10
                        公差範囲 = 0.074
                    Case 11, 12
                        公差範囲 = 0.087
                    Case 13, 14, 15
                        公差範囲 = 0.1
                    Case 16, 17, 18
                        公差範囲 = 0.115
                    Case 19, 20
                        公差範囲 = 0.13
                    Case 21, 22
                        公差範囲 = 0.14
                    ' Grade 8 with class 23 or 24 returns 0.155, and grade 13 gives 1.55.
                    Case 23, 24
                        公差範囲 = 0.155
                    Case 25, 26
                        公差範囲 = 0.175
                    Case 27, 28
                        公差範囲 = 0.2
                    Case 29, 30
                        公差範囲 = 0.23
                    Case 31, 32
                        公差範囲 = 0.26
                    Case 33, 34
                        公差範囲 = 0.31
                    Case 35, 36
                        公差範囲 = 0.37
                    Case 37, 38
                        公差範囲 = 0.44
                    Case 39, 40
                        公差範囲 = 0.54
                End Select
            ' Grade 9 pairs with grade 14. Class 19 or 20 returns 0.21 here and 2.1 there.
            Case 9
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.04
                    Case 1
                        公差範囲 = 0.048
                    Case 2
                        公差範囲 = 0.058
                    Case 3, 4
                        公差範囲 = 0.07
                    Case 5, 6
                        公差範囲 = 0.084
                    Case 7, 8
                        公差範囲 = 0.1
                    Case 9, 10
                        公差範囲 = 0.12
                    Case 11, 12
                        公差範囲 = 0.14
                    Case 13, 14, 15
                        公差範囲 = 0.16
                    Case 16, 17, 18
                        公差範囲 = 0.185
                    Case 19, 20
                        公差範囲 = 0.21
                    Case 21, 22
                        公差範囲 = 0.23
                    ' Grade 9 with class 23 or 24 returns 0.25, the same value grade 10 gives for
                    ' classes 13 to 15.
                    Case 23, 24
                        公差範囲 = 0.25
                    Case 25, 26
                        公差範囲 = 0.28
                    Case 27, 28
                        公差範囲 = 0.32
                    Case 29, 30
                        公差範囲 = 0.36
                    Case 31, 32
                        公差範囲 = 0.42
                    Case 33, 34
                        公差範囲 = 0.5
                    Case 35, 36
                        公差範囲 = 0.6
                    Case 37, 38
                        公差範囲 = 0.7
                    Case 39, 40
                        公差範囲 = 0.86
                End Select
            ' No row below grade 10 returns more than 0.86. Grade 10 first passes 1 at classes 37
            ' and 38, with 1.1. This row pairs with grade 15, where the same group gives 11.
            Case 10
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.06
                    Case 1
                        公差範囲 = 0.075
                    Case 2
                        公差範囲 = 0.09
                    Case 3, 4
                        公差範囲 = 0.11
                    Case 5, 6
                        公差範囲 = 0.13
                    Case 7, 8
                        公差範囲 = 0.16
                    Case 9, 10
                        公差範囲 = 0.19
                    Case 11, 12
                        公差範囲 = 0.22
                    Case 13, 14, 15
                        公差範囲 = 0.25
                    Case 16, 17, 18
                        公差範囲 = 0.29
                    Case 19, 20
                        公差範囲 = 0.32
                    ' Grade 10 with class 21 or 22 returns 0.36, and grade 15 gives 3.6.
                    Case 21, 22
                        公差範囲 = 0.36
                    Case 23, 24
                        公差範囲 = 0.4
                    Case 25, 26
                        公差範囲 = 0.44
                    Case 27, 28
                        公差範囲 = 0.5
                    Case 29, 30
                        公差範囲 = 0.56
                    Case 31, 32
                        公差範囲 = 0.66
                    Case 33, 34
                        公差範囲 = 0.78
                    Case 35, 36
                        公差範囲 = 0.92
                    Case 37, 38
                        公差範囲 = 1.1
                    Case 39, 40
                        公差範囲 = 1.35
                End Select
            ' Grade 11 is the first row that the tenfold rule ties back to a lower one. Each value
            ' equals ten times the grade 6 entry, so changing either row means changing the other.
            Case 11
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.1
                    Case 1
                        公差範囲 = 0.12
                    Case 2
                        公差範囲 = 0.15
                    Case 3, 4
                        公差範囲 = 0.18
                    Case 5, 6
                        公差範囲 = 0.21
                    Case 7, 8
                        公差範囲 = 0.25
                    Case 9, 10
                        公差範囲 = 0.3
                    Case 11, 12
                        公差範囲 = 0.35
                    Case 13, 14, 15
                        公差範囲 = 0.4
                    Case 16, 17, 18
                        公差範囲 = 0.46
                    Case 19, 20
                        公差範囲 = 0.52
                    ' Grade 11 with class 21 or 22 returns 0.57, ten times the grade 6 value of
                    ' 0.057.
                    Case 21, 22
                        公差範囲 = 0.57
                    Case 23, 24
                        公差範囲 = 0.63
                    Case 25, 26
                        公差範囲 = 0.7
                    Case 27, 28
                        公差範囲 = 0.8
                    Case 29, 30
                        公差範囲 = 0.9
                    ' Grade 11 with class 31 or 32 returns 1.05, the tenfold partner of 0.105 in
                    ' grade 6.
                    Case 31, 32
                        公差範囲 = 1.05
                    Case 33, 34
                        公差範囲 = 1.25
                    Case 35, 36
                        公差範囲 = 1.5
                    Case 37, 38
                        公差範囲 = 1.75
                    Case 39, 40
                        公差範囲 = 2.1
                End Select
            ' Every entry in this row is ten times the matching grade 7 entry. For example, class
            ' 0 is 0.014 in grade 7 and 0.14 here, and classes 39 and 40 are 0.33 there and 3.3
            ' here.
            Case 12
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.14
                    Case 1
                        公差範囲 = 0.18
                    Case 2
                        公差範囲 = 0.22
                    Case 3, 4
                        公差範囲 = 0.27
                    Case 5, 6
                        公差範囲 = 0.33
                    Case 7, 8
                        公差範囲 = 0.39
                    Case 9, 10
                        公差範囲 = 0.46
                    Case 11, 12
                        公差範囲 = 0.54
                    Case 13, 14, 15
                        公差範囲 = 0.63
                    Case 16, 17, 18
                        公差範囲 = 0.72
                    Case 19, 20
                        公差範囲 = 0.81
                    Case 21, 22
                        公差範囲 = 0.89
                    ' Grade 12 with class 23 or 24 returns 0.97, ten times 0.097 in grade 7.
                    Case 23, 24
                        公差範囲 = 0.97
                    Case 25, 26
                        公差範囲 = 1.1
                    Case 27, 28
                        公差範囲 = 1.25
                    Case 29, 30
                        公差範囲 = 1.4
                    Case 31, 32
                        公差範囲 = 1.65
                    Case 33, 34
                        公差範囲 = 1.95
                    Case 35, 36
                        公差範囲 = 2.3
                    Case 37, 38
                        公差範囲 = 2.8
                    Case 39, 40
                        公差範囲 = 3.3
                End Select
            ' Grade 13 with class 27 or 28 returns 2, ten times the 0.2 that grade 8 gives for
            ' those classes.
            Case 13
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.25
                    Case 1
                        公差範囲 = 0.3
                    Case 2
                        公差範囲 = 0.36
                    Case 3, 4
                        公差範囲 = 0.43
                    Case 5, 6
                        公差範囲 = 0.52
                    Case 7, 8
                        公差範囲 = 0.62
                    Case 9, 10
                        公差範囲 = 0.74
                    Case 11, 12
                        公差範囲 = 0.87
                    Case 13, 14, 15
                        公差範囲 = 1
                    Case 16, 17, 18
                        公差範囲 = 1.15
                    Case 19, 20
                        公差範囲 = 1.3
                    Case 21, 22
                        公差範囲 = 1.4
                    ' Grade 13 with class 23 or 24 returns 1.55, matching 0.155 in grade 8.
                    Case 23, 24
                        公差範囲 = 1.55
                    Case 25, 26
                        公差範囲 = 1.75
                    Case 27, 28
                        公差範囲 = 2
                    Case 29, 30
                        公差範囲 = 2.3
                    Case 31, 32
                        公差範囲 = 2.6
                    Case 33, 34
                        公差範囲 = 3.1
                    Case 35, 36
                        公差範囲 = 3.7
                    Case 37, 38
                        公差範囲 = 4.4
                    Case 39, 40
                        公差範囲 = 5.4
                End Select
            ' Grade 14 with class 7 or 8 returns exactly 1, ten times the grade 9 value of 0.1.
            Case 14
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.4
                    Case 1
                        公差範囲 = 0.48
                    Case 2
                        公差範囲 = 0.58
                    Case 3, 4
                        公差範囲 = 0.7
                    Case 5, 6
                        公差範囲 = 0.84
                    Case 7, 8
                        公差範囲 = 1
                    Case 9, 10
                        公差範囲 = 1.2
                    Case 11, 12
                        公差範囲 = 1.4
                    Case 13, 14, 15
                        公差範囲 = 1.6
                    Case 16, 17, 18
                        公差範囲 = 1.85
                    Case 19, 20
                        公差範囲 = 2.1
                    Case 21, 22
                        公差範囲 = 2.3
                    ' Grade 14 with class 23 or 24 returns 2.5, the same number grade 15 gives for
                    ' classes 13 to 15.
                    Case 23, 24
                        公差範囲 = 2.5
                    Case 25, 26
                        公差範囲 = 2.8
                    Case 27, 28
                        公差範囲 = 3.2
                    Case 29, 30
                        公差範囲 = 3.6
                    Case 31, 32
                        公差範囲 = 4.2
                    Case 33, 34
                        公差範囲 = 5
                    Case 35, 36
                        公差範囲 = 6
                    Case 37, 38
                        公差範囲 = 7
                    Case 39, 40
                        公差範囲 = 8.6
                End Select
            ' Grade 15 with class 37 or 38 returns 11, ten times the 1.1 of grade 10.
            Case 15
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 0.6
                    Case 1
                        公差範囲 = 0.75
                    Case 2
                        公差範囲 = 0.9
                    Case 3, 4
                        公差範囲 = 1.1
                    Case 5, 6
                        公差範囲 = 1.3
                    Case 7, 8
                        公差範囲 = 1.6
                    Case 9, 10
                        公差範囲 = 1.9
                    Case 11, 12
                        公差範囲 = 2.2
                    Case 13, 14, 15
                        公差範囲 = 2.5
                    Case 16, 17, 18
                        公差範囲 = 2.9
                    Case 19, 20
                        公差範囲 = 3.2
                    Case 21, 22
                        公差範囲 = 3.6
                    Case 23, 24
                        公差範囲 = 4
                    ' Grade 15 with class 25 or 26 returns 4.4, ten times 0.44 in grade 10.
                    Case 25, 26
                        公差範囲 = 4.4
                    Case 27, 28
                        公差範囲 = 5
                    Case 29, 30
                        公差範囲 = 5.6
                    Case 31, 32
                        公差範囲 = 6.6
                    Case 33, 34
                        公差範囲 = 7.8
                    Case 35, 36
                        公差範囲 = 9.2
                    Case 37, 38
                        公差範囲 = 11
                    Case 39, 40
                        公差範囲 = 13.5
                End Select
            ' Grade 16 is ten times grade 11 and therefore a hundred times grade 6. Class 0 gives
            ' 1 here, against 0.01 in grade 6.
            Case 16
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 1
                    Case 1
                        公差範囲 = 1.2
                    Case 2
                        公差範囲 = 1.5
                    Case 3, 4
                        公差範囲 = 1.8
                    Case 5, 6
                        公差範囲 = 2.1
                    Case 7, 8
                        公差範囲 = 2.5
                    Case 9, 10
                        公差範囲 = 3
                    Case 11, 12
                        公差範囲 = 3.5
                    Case 13, 14, 15
                        公差範囲 = 4
                    Case 16, 17, 18
                        公差範囲 = 4.6
                    Case 19, 20
                        公差範囲 = 5.2
                    Case 21, 22
                        公差範囲 = 5.7
                    Case 23, 24
                        公差範囲 = 6.3
                    Case 25, 26
                        公差範囲 = 7
                    ' Grade 16 with class 27 or 28 returns 8, ten times 0.8 in grade 11 and a
                    ' hundred times 0.08 in grade 6.
                    Case 27, 28
                        公差範囲 = 8
                    Case 29, 30
                        公差範囲 = 9
                    Case 31, 32
                        公差範囲 = 10.5
                    Case 33, 34
                        公差範囲 = 12.5
                    Case 35, 36
                        公差範囲 = 15
                    Case 37, 38
                        公差範囲 = 17.5
                    Case 39, 40
                        公差範囲 = 21
                End Select
            ' This is the highest grade in the table. A grade above 17 returns 0, not the grade 17
            ' width.
            Case 17
                ' Grade 17 with class 1 returns 1.8. That is ten times 0.18 in grade 12 and a
                ' hundred times 0.018 in grade 7.
                Select Case byt寸法区分
                    Case 0
                        公差範囲 = 1.4
                    Case 1
                        公差範囲 = 1.8
                    Case 2
                        公差範囲 = 2.2
                    Case 3, 4
                        公差範囲 = 2.7
                    Case 5, 6
                        公差範囲 = 3.3
                    Case 7, 8
                        公差範囲 = 3.9
                    Case 9, 10
                        公差範囲 = 4.6
                    Case 11, 12
                        公差範囲 = 5.4
                    Case 13, 14, 15
                        公差範囲 = 6.3
                    Case 16, 17, 18
                        公差範囲 = 7.2
                    Case 19, 20
                        公差範囲 = 8.1
                    Case 21, 22
                        公差範囲 = 8.9
                    ' Grade 17 with class 23 or 24 returns 9.7, ten times 0.97 in grade 12.
                    Case 23, 24
                        公差範囲 = 9.7
                    Case 25, 26
                        公差範囲 = 11
                    Case 27, 28
                        公差範囲 = 12.5
                    Case 29, 30
                        公差範囲 = 14
                    Case 31, 32
                        公差範囲 = 16.5
                    Case 33, 34
                        公差範囲 = 19.5
                    Case 35, 36
                        公差範囲 = 23
                    Case 37, 38
                        公差範囲 = 28
                    ' 33 is the largest value the function can return, and it is reached only by
                    ' grade 17 with class 39 or 40.
                    Case 39, 40
                        公差範囲 = 33
                End Select
            ' This branch is deliberately empty. Falling through leaves the function result at its
            ' default of 0, which is the documented answer for an unknown grade.
            Case Else
        End Select
    End Function

End Module
