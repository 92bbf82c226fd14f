' Fills the shared washer tables with fixed values written into the code, reading nothing from
' outside. gstrワッシャ名 holds one label per group and gbytワッシャ数 one number per group. gstuワッシャ is a
' two-dimensional table whose first index is that same group number (0 to 3) and whose second is
' the entry within the group, each entry holding a label in str呼び and three numbers in sng内径,
' sng外径 and sng幅. Every call rewrites the same cells with the same values, so calling it again
' restores the tables. The arrays must already allow 4 groups and 16 entries per group.
Option Strict Off
Option Explicit On

Partial Module bas読込処理
	
	'1999/06/21
	' 　　　　　  **** ワッシャデーター定義関数 ****
	Public Sub ワッシャデータ入力() '  **** ワッシャデータ入力() ****
		
		'名前
		gstrワッシャ名(0) = "スプリングワッシャ"
		' The index used here is the group number that gstuワッシャ uses as its first index below.
		' Groups 1 and 2 are the two metric flat sets, and group 3 is the set whose labels start
		' with W.
		gstrワッシャ名(1) = "平ワッシャ メートル"
		gstrワッシャ名(2) = "平ワッシャ メートル小型"
		gstrワッシャ名(3) = "平ワッシャ ウィット"
		
		'数を設定
		gbytワッシャ数(0) = 14
		' Each value is the highest entry index filled for its group, not the number of entries.
		' Group 0 fills indices 0 to 14 (15 entries) and stores 14, while groups 1 to 3 fill 0 to
		' 15 (16 entries) and store 15, so a loop From 0 To this value reaches every entry.
		gbytワッシャ数(1) = 15
		gbytワッシャ数(2) = 15
		gbytワッシャ数(3) = 15
		
		'スプリングワッシャ
		gstuワッシャ(0, 0).str呼び = "2" : gstuワッシャ(0, 0).sng内径 = 2.1 : gstuワッシャ(0, 0).sng外径 = 3.9 : gstuワッシャ(0, 0).sng幅 = 0.5
		' Within every group the entries run with sng内径 never decreasing, and each sng内径 sits a
		' little above the number in its label; for example, "3" gets 3.1 here.
		gstuワッシャ(0, 1).str呼び = "2.6" : gstuワッシャ(0, 1).sng内径 = 2.7 : gstuワッシャ(0, 1).sng外径 = 4.7 : gstuワッシャ(0, 1).sng幅 = 0.6
		gstuワッシャ(0, 2).str呼び = "3" : gstuワッシャ(0, 2).sng内径 = 3.1 : gstuワッシャ(0, 2).sng外径 = 5.3 : gstuワッシャ(0, 2).sng幅 = 0.7
		gstuワッシャ(0, 3).str呼び = "4" : gstuワッシャ(0, 3).sng内径 = 4.1 : gstuワッシャ(0, 3).sng外径 = 6.9 : gstuワッシャ(0, 3).sng幅 = 1
		gstuワッシャ(0, 4).str呼び = "5" : gstuワッシャ(0, 4).sng内径 = 5.1 : gstuワッシャ(0, 4).sng外径 = 8.5 : gstuワッシャ(0, 4).sng幅 = 1.3
		gstuワッシャ(0, 5).str呼び = "6" : gstuワッシャ(0, 5).sng内径 = 6.1 : gstuワッシャ(0, 5).sng外径 = 11.5 : gstuワッシャ(0, 5).sng幅 = 1.5
		' Group 0 mixes metric and inch labels in one ascending list, and "8(5/16)" carries both
		' on a single entry.
		gstuワッシャ(0, 6).str呼び = "8(5/16)" : gstuワッシャ(0, 6).sng内径 = 8.2 : gstuワッシャ(0, 6).sng外径 = 14.6 : gstuワッシャ(0, 6).sng幅 = 2
		gstuワッシャ(0, 7).str呼び = "10" : gstuワッシャ(0, 7).sng内径 = 10.2 : gstuワッシャ(0, 7).sng外径 = 17.6 : gstuワッシャ(0, 7).sng幅 = 2.5
		gstuワッシャ(0, 8).str呼び = "12" : gstuワッシャ(0, 8).sng内径 = 12.2 : gstuワッシャ(0, 8).sng外径 = 20.6 : gstuワッシャ(0, 8).sng幅 = 3
		' "1/2" is placed by its sng内径 of 13, between "12" (12.2) and "14" (14.2), so the list
		' stays ascending by bore rather than by label.
		gstuワッシャ(0, 9).str呼び = "1/2" : gstuワッシャ(0, 9).sng内径 = 13 : gstuワッシャ(0, 9).sng外径 = 21.8 : gstuワッシャ(0, 9).sng幅 = 3.2
		gstuワッシャ(0, 10).str呼び = "14" : gstuワッシャ(0, 10).sng内径 = 14.2 : gstuワッシャ(0, 10).sng外径 = 23.6 : gstuワッシャ(0, 10).sng幅 = 3.5
		gstuワッシャ(0, 11).str呼び = "16(5/8)" : gstuワッシャ(0, 11).sng内径 = 16.2 : gstuワッシャ(0, 11).sng外径 = 26.6 : gstuワッシャ(0, 11).sng幅 = 4
		gstuワッシャ(0, 12).str呼び = "18" : gstuワッシャ(0, 12).sng内径 = 18.2 : gstuワッシャ(0, 12).sng外径 = 29.6 : gstuワッシャ(0, 12).sng幅 = 4.6
		' "3/4" likewise sits between "18" (18.2) and "20" (20.2) on its sng内径 of 19.5.
		gstuワッシャ(0, 13).str呼び = "3/4" : gstuワッシャ(0, 13).sng内径 = 19.5 : gstuワッシャ(0, 13).sng外径 = 31.3 : gstuワッシャ(0, 13).sng幅 = 4.8
		' Index 14 is the last entry of group 0, matching the 14 stored in gbytワッシャ数(0).
		gstuワッシャ(0, 14).str呼び = "20" : gstuワッシャ(0, 14).sng内径 = 20.2 : gstuワッシャ(0, 14).sng外径 = 32.4 : gstuワッシャ(0, 14).sng幅 = 5.1
		
		'平ワッシャ メートル
		gstuワッシャ(1, 0).str呼び = "2" : gstuワッシャ(1, 0).sng内径 = 2.3 : gstuワッシャ(1, 0).sng外径 = 6 : gstuワッシャ(1, 0).sng幅 = 0.4
		' Groups 1 and 2 use the same sixteen str呼び values with identical sng内径 row for row; they
		' differ only in sng外径 and sng幅.
		gstuワッシャ(1, 1).str呼び = "2.3" : gstuワッシャ(1, 1).sng内径 = 2.6 : gstuワッシャ(1, 1).sng外径 = 7 : gstuワッシャ(1, 1).sng幅 = 0.5
		gstuワッシャ(1, 2).str呼び = "2.6" : gstuワッシャ(1, 2).sng内径 = 2.9 : gstuワッシャ(1, 2).sng外径 = 7.5 : gstuワッシャ(1, 2).sng幅 = 0.5
		gstuワッシャ(1, 3).str呼び = "3" : gstuワッシャ(1, 3).sng内径 = 3.3 : gstuワッシャ(1, 3).sng外径 = 8 : gstuワッシャ(1, 3).sng幅 = 0.5
		gstuワッシャ(1, 4).str呼び = "3.5" : gstuワッシャ(1, 4).sng内径 = 3.8 : gstuワッシャ(1, 4).sng外径 = 9 : gstuワッシャ(1, 4).sng幅 = 0.5
		gstuワッシャ(1, 5).str呼び = "4" : gstuワッシャ(1, 5).sng内径 = 4.5 : gstuワッシャ(1, 5).sng外径 = 10 : gstuワッシャ(1, 5).sng幅 = 0.8
		gstuワッシャ(1, 6).str呼び = "4.5" : gstuワッシャ(1, 6).sng内径 = 5 : gstuワッシャ(1, 6).sng外径 = 12 : gstuワッシャ(1, 6).sng幅 = 0.8
		gstuワッシャ(1, 7).str呼び = "5" : gstuワッシャ(1, 7).sng内径 = 5.5 : gstuワッシャ(1, 7).sng外径 = 12 : gstuワッシャ(1, 7).sng幅 = 0.8
		gstuワッシャ(1, 8).str呼び = "6" : gstuワッシャ(1, 8).sng内径 = 6.5 : gstuワッシャ(1, 8).sng外径 = 13 : gstuワッシャ(1, 8).sng幅 = 1
		gstuワッシャ(1, 9).str呼び = "8" : gstuワッシャ(1, 9).sng内径 = 8.5 : gstuワッシャ(1, 9).sng外径 = 18 : gstuワッシャ(1, 9).sng幅 = 1.6
		' As an example of that difference, "10" has sng外径 22 here against 18 at the same index in
		' group 2, with sng幅 1.6 in both.
		gstuワッシャ(1, 10).str呼び = "10" : gstuワッシャ(1, 10).sng内径 = 10.5 : gstuワッシャ(1, 10).sng外径 = 22 : gstuワッシャ(1, 10).sng幅 = 1.6
		gstuワッシャ(1, 11).str呼び = "12" : gstuワッシャ(1, 11).sng内径 = 12.5 : gstuワッシャ(1, 11).sng外径 = 26 : gstuワッシャ(1, 11).sng幅 = 2.3
		' From "14" upward the gap between label and sng内径 grows (15.1 for 14, against 12.5 for
		' 12), the same in groups 1 and 2.
		gstuワッシャ(1, 12).str呼び = "14" : gstuワッシャ(1, 12).sng内径 = 15.1 : gstuワッシャ(1, 12).sng外径 = 30 : gstuワッシャ(1, 12).sng幅 = 2.6
		gstuワッシャ(1, 13).str呼び = "16" : gstuワッシャ(1, 13).sng内径 = 17 : gstuワッシャ(1, 13).sng外径 = 32 : gstuワッシャ(1, 13).sng幅 = 2.6
		gstuワッシャ(1, 14).str呼び = "18" : gstuワッシャ(1, 14).sng内径 = 19 : gstuワッシャ(1, 14).sng外径 = 36 : gstuワッシャ(1, 14).sng幅 = 2.6
		' Index 15 is the last entry, matching gbytワッシャ数(1) = 15.
		gstuワッシャ(1, 15).str呼び = "20" : gstuワッシャ(1, 15).sng内径 = 21 : gstuワッシャ(1, 15).sng外径 = 40 : gstuワッシャ(1, 15).sng幅 = 3.2
		
		'平ワッシャ メートル小型
		gstuワッシャ(2, 0).str呼び = "2" : gstuワッシャ(2, 0).sng内径 = 2.3 : gstuワッシャ(2, 0).sng外径 = 4.3 : gstuワッシャ(2, 0).sng幅 = 0.4
		gstuワッシャ(2, 1).str呼び = "2.3" : gstuワッシャ(2, 1).sng内径 = 2.6 : gstuワッシャ(2, 1).sng外径 = 4.6 : gstuワッシャ(2, 1).sng幅 = 0.4
		gstuワッシャ(2, 2).str呼び = "2.6" : gstuワッシャ(2, 2).sng内径 = 2.9 : gstuワッシャ(2, 2).sng外径 = 5 : gstuワッシャ(2, 2).sng幅 = 0.5
		gstuワッシャ(2, 3).str呼び = "3" : gstuワッシャ(2, 3).sng内径 = 3.3 : gstuワッシャ(2, 3).sng外径 = 6 : gstuワッシャ(2, 3).sng幅 = 0.5
		gstuワッシャ(2, 4).str呼び = "3.5" : gstuワッシャ(2, 4).sng内径 = 3.8 : gstuワッシャ(2, 4).sng外径 = 7 : gstuワッシャ(2, 4).sng幅 = 0.5
		gstuワッシャ(2, 5).str呼び = "4" : gstuワッシャ(2, 5).sng内径 = 4.5 : gstuワッシャ(2, 5).sng外径 = 8 : gstuワッシャ(2, 5).sng幅 = 0.5
		gstuワッシャ(2, 6).str呼び = "4.5" : gstuワッシャ(2, 6).sng内径 = 5 : gstuワッシャ(2, 6).sng外径 = 9 : gstuワッシャ(2, 6).sng幅 = 0.5
		gstuワッシャ(2, 7).str呼び = "5" : gstuワッシャ(2, 7).sng内径 = 5.5 : gstuワッシャ(2, 7).sng外径 = 10 : gstuワッシャ(2, 7).sng幅 = 0.8
		gstuワッシャ(2, 8).str呼び = "6" : gstuワッシャ(2, 8).sng内径 = 6.5 : gstuワッシャ(2, 8).sng外径 = 11.5 : gstuワッシャ(2, 8).sng幅 = 0.8
		gstuワッシャ(2, 9).str呼び = "8" : gstuワッシャ(2, 9).sng内径 = 8.5 : gstuワッシャ(2, 9).sng外径 = 16 : gstuワッシャ(2, 9).sng幅 = 1.2
		gstuワッシャ(2, 10).str呼び = "10" : gstuワッシャ(2, 10).sng内径 = 10.5 : gstuワッシャ(2, 10).sng外径 = 18 : gstuワッシャ(2, 10).sng幅 = 1.6
		gstuワッシャ(2, 11).str呼び = "12" : gstuワッシャ(2, 11).sng内径 = 12.5 : gstuワッシャ(2, 11).sng外径 = 22 : gstuワッシャ(2, 11).sng幅 = 2.3
		gstuワッシャ(2, 12).str呼び = "14" : gstuワッシャ(2, 12).sng内径 = 15.1 : gstuワッシャ(2, 12).sng外径 = 26 : gstuワッシャ(2, 12).sng幅 = 2.3
		gstuワッシャ(2, 13).str呼び = "16" : gstuワッシャ(2, 13).sng内径 = 17 : gstuワッシャ(2, 13).sng外径 = 30 : gstuワッシャ(2, 13).sng幅 = 2.6
		gstuワッシャ(2, 14).str呼び = "18" : gstuワッシャ(2, 14).sng内径 = 19 : gstuワッシャ(2, 14).sng外径 = 32 : gstuワッシャ(2, 14).sng幅 = 2.6
		' This is the last entry of group 2, matching gbytワッシャ数(2) = 15.
		gstuワッシャ(2, 15).str呼び = "20" : gstuワッシャ(2, 15).sng内径 = 21 : gstuワッシャ(2, 15).sng外径 = 36 : gstuワッシャ(2, 15).sng幅 = 2.6
		
		'平ワッシャ ウィット
		gstuワッシャ(3, 0).str呼び = "W3/16" : gstuワッシャ(3, 0).sng内径 = 5.3 : gstuワッシャ(3, 0).sng外径 = 16 : gstuワッシャ(3, 0).sng幅 = 1.2
		' In group 3, str呼び is not unique. Entries with the same label share sng内径 and sng外径 and
		' differ only in sng幅, so index 0 and this one are both "W3/16" at 5.3 and 16, with sng幅
		' 1.2 and 1.6. A match on str呼び alone cannot tell them apart; only the index does.
		gstuワッシャ(3, 1).str呼び = "W3/16" : gstuワッシャ(3, 1).sng内径 = 5.3 : gstuワッシャ(3, 1).sng外径 = 16 : gstuワッシャ(3, 1).sng幅 = 1.6
		gstuワッシャ(3, 2).str呼び = "W1/4" : gstuワッシャ(3, 2).sng内径 = 7 : gstuワッシャ(3, 2).sng外径 = 19 : gstuワッシャ(3, 2).sng幅 = 1.2
		gstuワッシャ(3, 3).str呼び = "W1/4" : gstuワッシャ(3, 3).sng内径 = 7 : gstuワッシャ(3, 3).sng外径 = 19 : gstuワッシャ(3, 3).sng幅 = 1.6
		gstuワッシャ(3, 4).str呼び = "W5/16" : gstuワッシャ(3, 4).sng内径 = 9 : gstuワッシャ(3, 4).sng外径 = 22 : gstuワッシャ(3, 4).sng幅 = 1.6
		gstuワッシャ(3, 5).str呼び = "W5/16" : gstuワッシャ(3, 5).sng内径 = 9 : gstuワッシャ(3, 5).sng外径 = 22 : gstuワッシャ(3, 5).sng幅 = 2.3
		gstuワッシャ(3, 6).str呼び = "W5/16" : gstuワッシャ(3, 6).sng内径 = 9 : gstuワッシャ(3, 6).sng外径 = 22 : gstuワッシャ(3, 6).sng幅 = 3.2
		' "W3/8" spans indices 7 to 10, with sng幅 1.2, 1.6, 2.3 and 3.2 in that order. Within
		' every repeated label of this group, sng幅 ascends the same way.
		gstuワッシャ(3, 7).str呼び = "W3/8" : gstuワッシャ(3, 7).sng内径 = 11 : gstuワッシャ(3, 7).sng外径 = 25 : gstuワッシャ(3, 7).sng幅 = 1.2
		gstuワッシャ(3, 8).str呼び = "W3/8" : gstuワッシャ(3, 8).sng内径 = 11 : gstuワッシャ(3, 8).sng外径 = 25 : gstuワッシャ(3, 8).sng幅 = 1.6
		gstuワッシャ(3, 9).str呼び = "W3/8" : gstuワッシャ(3, 9).sng内径 = 11 : gstuワッシャ(3, 9).sng外径 = 25 : gstuワッシャ(3, 9).sng幅 = 2.3
		gstuワッシャ(3, 10).str呼び = "W3/8" : gstuワッシャ(3, 10).sng内径 = 11 : gstuワッシャ(3, 10).sng外径 = 25 : gstuワッシャ(3, 10).sng幅 = 3.2
		gstuワッシャ(3, 11).str呼び = "W1/2" : gstuワッシャ(3, 11).sng内径 = 14.5 : gstuワッシャ(3, 11).sng外径 = 32 : gstuワッシャ(3, 11).sng幅 = 2.3
		gstuワッシャ(3, 12).str呼び = "W1/2" : gstuワッシャ(3, 12).sng内径 = 14.5 : gstuワッシャ(3, 12).sng外径 = 32 : gstuワッシャ(3, 12).sng幅 = 3.2
		gstuワッシャ(3, 13).str呼び = "W5/8" : gstuワッシャ(3, 13).sng内径 = 18 : gstuワッシャ(3, 13).sng外径 = 38 : gstuワッシャ(3, 13).sng幅 = 2.3
		gstuワッシャ(3, 14).str呼び = "W5/8" : gstuワッシャ(3, 14).sng内径 = 18 : gstuワッシャ(3, 14).sng外径 = 38 : gstuワッシャ(3, 14).sng幅 = 3.2
		' "W3/4" is the only entry for its label and the last of group 3, at index 15.
		gstuワッシャ(3, 15).str呼び = "W3/4" : gstuワッシャ(3, 15).sng内径 = 22 : gstuワッシャ(3, 15).sng外径 = 45 : gstuワッシャ(3, 15).sng幅 = 3.2
		
	End Sub '  **** ワッシャデータ入力() ****
	
End Module
