' Builds one String holding an XHTML page for printing business forms, with the layout chosen by
' sAppExe: a one-page quotation for ValroTec, and for RenreTix111 a delivery note, its copy, an
' invoice and a goods receipt, separated by page-break paragraphs. A shared head defines every CSS
' class, and each branch then lays out fixed-pixel tables that use those classes. Each piece of
' markup passes through FormatHtml before it is appended, so the string grows strictly in
' statement order. No statement here inserts numbers, names, dates or amounts; the markup carries
' $…$ placeholder tokens in their place. Both listed layouts place a seal image read from the
' application's ini file, and only when its four position and size settings all read as numbers.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '***********************************************************
    '* 印刷
    '***********************************************************
    Function PrintText() As String

        ' Accumulator for the whole page. It starts empty and grows by one FormatHtml result per
        ' statement, so the order of the += statements below is exactly the order of the markup in
        ' the result.
        Dim sPrintHtml As String = ""
        ' Five slots, indexes 0 to 4, used by both layouts for the seal. Index 0 holds the image
        ' path, and 1 to 4 hold top, left, height and width in that order, which is the order in
        ' which they are concatenated into the img tag.
        Dim s(4) As String
        ' Ini reader for the seal settings. Only the ValroTec and RenreTix111 branches call it;
        ' for any other sAppExe it is created but never read.
        Dim oIni As New IniFile
        ' The ini path is built from sAppPath and sAppExe. For example, sAppExe = "RenreTix111"
        ' reads <sAppPath>\RenreTix111.ini. So each Select Case branch below reads its own ini
        ' file.
        Dim sIni As String = sAppPath & "\" & sAppExe & ".ini"

        ' Declares XHTML 1.0 Transitional, the variant that still accepts presentational
        ' attributes used throughout the body such as bgColor, cellpadding, cellspacing, valign
        ' and width.
        sPrintHtml += FormatHtml("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">")
        sPrintHtml += FormatHtml("")
        sPrintHtml += FormatHtml("<html xmlns=""http://www.w3.org/1999/xhtml"">")
        sPrintHtml += FormatHtml("")
        sPrintHtml += FormatHtml("<head>")
        ' Declares Shift_JIS for the Japanese text in styles and cells. This function returns a
        ' .NET String and performs no encoding, so the declaration only matches the bytes if the
        ' text is written out in that encoding.
        sPrintHtml += FormatHtml("    <meta http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"" />")
        ' The window title is sAppExe inserted as it stands, so a RenreTix111 page is titled
        ' RenreTix111.
        sPrintHtml += FormatHtml(String.Concat("    <title>", sAppExe, "</title>"))
        ' The style block is identical for every layout and is emitted before the Select Case.
        ' Classes used by only one layout, such as s-price, s-subject or s-note for the quotation
        ' and s-title2 or s-user2 for the delivery set, are therefore present in both.
        sPrintHtml += FormatHtml("    <style>")
        ' Every class uses the same Mincho font family, written in full-width characters, on a
        ' white background; the classes differ only in size, height and alignment. s-title centres
        ' the 28px heading across the quotation's full width, while s-title2 left-aligns it so the
        ' RenreTix111 titles can share a row with the document number.
        sPrintHtml += FormatHtml("        .s-title   {font-family: ＭＳ 明朝; font-size: 28px; background-color: #ffffff; height:30px; text-align: center; vertical-align: bottom; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-title2  {font-family: ＭＳ 明朝; font-size: 28px; background-color: #ffffff; height:30px; text-align: left;   vertical-align: bottom; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        ' s-number right-aligns and underlines the document number. s-date right-aligns the date
        ' on its own row, and the bottom alignment of both keeps the text on the lower edge of the
        ' fixed row height.
        sPrintHtml += FormatHtml("        .s-number  {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:20px; text-align: right;  vertical-align: bottom; text-decoration:underline; font-weight: normal; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-date    {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:25px; text-align: right;  vertical-align: bottom; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-date2   {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:25px; text-align: center; vertical-align: bottom; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        ' s-user rows are 50px high and bottom aligned, so the recipient name sits directly on the
        ' 1px s-hr rule that follows it. s-user2 is the right-aligned variant, used on the receipt
        ' for the recipient name and the seal mark below it.
        sPrintHtml += FormatHtml("        .s-user    {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:50px; text-align: left;   vertical-align: bottom; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-user2   {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:50px; text-align: right;  vertical-align: bottom; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        ' s-data gives the quotation's condition rows 40px each, with text centred vertically
        ' between the rules that separate them.
        sPrintHtml += FormatHtml("        .s-data    {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:40px; text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co0     {font-family: ＭＳ 明朝; font-size: $s0$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w0$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co1     {font-family: ＭＳ 明朝; font-size: $s1$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w1$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co2     {font-family: ＭＳ 明朝; font-size: $s2$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w2$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co3     {font-family: ＭＳ 明朝; font-size: $s3$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w3$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co4     {font-family: ＭＳ 明朝; font-size: $s4$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w4$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co5     {font-family: ＭＳ 明朝; font-size: $s5$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w5$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co6     {font-family: ＭＳ 明朝; font-size: $s6$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w6$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co7     {font-family: ＭＳ 明朝; font-size: $s7$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w7$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co8     {font-family: ＭＳ 明朝; font-size: $s8$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w8$; border-style: solid; border-width: 0px; }")
        sPrintHtml += FormatHtml("        .s-co9     {font-family: ＭＳ 明朝; font-size: $s9$; background-color: #ffffff;              text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: $w9$; border-style: solid; border-width: 0px; }")
        ' s-price uses 24px text, the largest in the body apart from the titles, for the
        ' quotation's total amount line.
        sPrintHtml += FormatHtml("        .s-price   {font-family: ＭＳ 明朝; font-size: 24px; background-color: #ffffff; height:40px; text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        ' s-subject gives the subject row 60px of height so that a long subject has room to wrap
        ' to a second line.
        sPrintHtml += FormatHtml("        .s-subject {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:60px; text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: normal; border-style: solid; border-width: 0px; }")
        ' The s-head and s-body classes set no border. Grid lines in the item tables come from a
        ' black table background showing through 1px of cell spacing. The body classes are
        ' numbered by column position: 0 left, 1 and 2 centred, 3 and 4 right-aligned.
        sPrintHtml += FormatHtml("        .s-head    {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:26px; text-align: center; vertical-align: middle; text-decoration:none;      font-weight: normal; }")
        sPrintHtml += FormatHtml("        .s-body0   {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:26px; text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: normal; }")
        sPrintHtml += FormatHtml("        .s-body1   {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:26px; text-align: center; vertical-align: middle; text-decoration:none;      font-weight: normal; }")
        sPrintHtml += FormatHtml("        .s-body2   {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:26px; text-align: center; vertical-align: middle; text-decoration:none;      font-weight: normal; }")
        sPrintHtml += FormatHtml("        .s-body3   {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:26px; text-align: right;  vertical-align: middle; text-decoration:none;      font-weight: normal; }")
        sPrintHtml += FormatHtml("        .s-body4   {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:26px; text-align: right;  vertical-align: middle; text-decoration:none;      font-weight: normal; }")
        ' s-note is the 24px row class for each line in the quotation's notes box.
        sPrintHtml += FormatHtml("        .s-note    {font-family: ＭＳ 明朝; font-size: 18px; background-color: #ffffff; height:24px; text-align: left;   vertical-align: middle; text-decoration:none;      font-weight: normal; }")
        sPrintHtml += FormatHtml("")
        ' Spacer and rule classes. s-br and s-br2 are white gaps of 5px and 10px, and s-hr is a
        ' 1px black bar that draws a horizontal line when it fills an empty cell spanning the
        ' table.
        sPrintHtml += FormatHtml("        .s-br      {height:  5px; background-color: #ffffff; }")
        sPrintHtml += FormatHtml("        .s-br2     {height: 10px; background-color: #ffffff; }")
        sPrintHtml += FormatHtml("        .s-hr      {height:  1px; background-color: #000000; }")
        ' Each empty paragraph of this class forces the content after it onto a new printed page.
        ' The RenreTix111 layout puts one after each of its first three documents and none after
        ' the fourth, so every document starts its own page.
        sPrintHtml += FormatHtml("        .s-page    {page-break-after: always;}")
        sPrintHtml += FormatHtml("    </style>")
        sPrintHtml += FormatHtml("</head>")
        sPrintHtml += FormatHtml("")

        ' The branch is chosen by sAppExe. RenreTix121 and any value not listed add no body, so the
        ' result is only the head followed by the closing html tag.
        Select Case sAppExe

            ' Quotation layout: a title, number and date; then a conditions block beside a
            ' ten-line issuer block; the total and subject; an item grid; and a notes box. The
            ' seal keys come from the Profile section: Stamp for the path, then StampTop,
            ' StampLeft, StampHeight and StampWidth.
            Case "ValroTec"

                ' INIファイル 読み込み(印鑑)
                s(0) = oIni.IniFileRead("Profile", "Stamp", "", sIni)
                ' Each numeric setting is checked right after it is read, and a failure clears
                ' only the path in s(0), leaving s(1) to s(4) as read. The path is read first, so
                ' a later check can only clear it, never bring it back. Example: StampTop=40,
                ' StampLeft=520, StampHeight=80 and StampWidth=abc leave s(0) empty, so no seal is
                ' drawn even though three values are valid. An empty value also fails IsNumeric.
                s(1) = oIni.IniFileRead("Profile", "StampTop", "", sIni)
                If IsNumeric(s(1)) = False Then
                    s(0) = ""
                End If
                s(2) = oIni.IniFileRead("Profile", "StampLeft", "", sIni)
                If IsNumeric(s(2)) = False Then
                    s(0) = ""
                End If
                s(3) = oIni.IniFileRead("Profile", "StampHeight", "", sIni)
                If IsNumeric(s(3)) = False Then
                    s(0) = ""
                End If
                s(4) = oIni.IniFileRead("Profile", "StampWidth", "", sIni)
                If IsNumeric(s(4)) = False Then
                    s(0) = ""
                End If

                ' topmargin and leftmargin give the body an 8px margin. Because the seal img below
                ' is absolutely positioned, it is taken out of normal flow, and the tables that
                ' follow neither move it nor make room for it.
                sPrintHtml += FormatHtml("<body topmargin=""8"" leftmargin=""8"">")

                ' The seal is placed only when s(0) is not empty after all four checks. The
                ' numbers are concatenated as read and gain a px suffix. With s(1)=40, s(2)=520,
                ' s(3)=80 and s(4)=80, the tag gets top: 40px and left: 520px in its style and
                ' 80px height and width attributes. A decimal such as 1.5 passes IsNumeric and
                ' becomes 1.5px.
                If s(0) <> "" Then
                    sPrintHtml += FormatHtml("    <!-- 印鑑 -->")
                    sPrintHtml += FormatHtml(String.Concat("    <img src=""", s(0), """ style=""position: absolute; top: ", s(1), "px; left: ", s(2), "px;"" height=""", s(3), "px"" width=""", s(4), "px"" />"))
                End If

                sPrintHtml += FormatHtml("")
                ' Top table, 800px wide with three columns. The title, number and date rows span
                ' all three columns. The next row holds the 400px conditions block, an 88px gap
                ' and the 300px issuer block, 788px in all.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellpadding=""0"" cellspacing=""0"">")
                ' The quotation title, centred across all three columns by s-title.
                sPrintHtml += FormatHtml("        <tr><td class=""s-title""  colspan=""3"">御 見 積 書</td></tr>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 見積No. -->")
                ' $7$ is the quotation number. The token numbers do not follow their order on the
                ' page ($7$ comes first and $1$ near the bottom), so a token cannot be renumbered
                ' by position without breaking the match to the values meant for it.
                sPrintHtml += FormatHtml("        <tr><td class=""s-number"" colspan=""3"">見積No.$7$</td></tr>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 日付 -->")
                ' $date$ is the only named field token. It fills the date row in both layouts and
                ' appears once per document.
                sPrintHtml += FormatHtml("        <tr><td class=""s-date""   colspan=""3"">$date$</td></tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 相手先・条件 -->")
                sPrintHtml += FormatHtml("        <td width=""400px"" valign=""top"">")
                sPrintHtml += FormatHtml("            <table width=""400px"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("                <tr>")
                ' An alternate single-cell form of the name row is kept inside an HTML comment. It
                ' prints nothing but still holds a $0$ token, so $0$ occurs twice in this layout's
                ' output.
                sPrintHtml += FormatHtml("                    <!-- <td class=""s-user"" colspan=""3"" width=""380px"">$0$　様</td> -->")
                ' The recipient $0$ gets a 380px cell spanning two columns, and the honorific gets
                ' the last 20px, so a long name wraps inside its own cell instead of pushing the
                ' honorific off the line.
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""2"" width=""380px"">$0$</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""1"" width=""20px"">様</td>")
                sPrintHtml += FormatHtml("                </tr>")
                ' A 5px gap, then a 1px rule under the name. This is the first of five rules that
                ' separate the four condition rows above and below.
                sPrintHtml += FormatHtml("                <tr><td class=""s-br""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                ' The label and value widths, 90px and 310px, add up to the inner table's 400px;
                ' the later rows set no widths and follow these columns. $2$ to $5$ fill the
                ' values for delivery date, delivery place, payment terms and validity period, in
                ' that order down the block.
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""1"" width=""090px"">受渡期日</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""2"" width=""310px"">$2$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""1"">受渡場所</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""2"">$3$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""1"">取引方法</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""2"">$4$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""1"">有効期限</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-data"" colspan=""2"">$5$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 隙間 -->")
                ' Fixed 88px gap between the conditions block and the issuer block.
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""88""></td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 使用者 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""300px"">")
                ' The issuer table's cellspacing of 3 adds 3px around each of its ten lines on top
                ' of their own text height, after a 5px s-br spacer at the top.
                sPrintHtml += FormatHtml("            <table width=""300px"" border=""0"" cellpadding=""0"" cellspacing=""3"">")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br""></td></tr>")
                ' Row N pairs class s-coN with content $cN$, so each line can be sized and
                ' weighted on its own through $sN$ and $wN$. The &nbsp; keeps a row at text height
                ' when its $cN$ is empty.
                sPrintHtml += FormatHtml("                <tr><td class=""s-co0"">$c0$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co1"">$c1$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co2"">$c2$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co3"">$c3$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co4"">$c4$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co5"">$c5$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co6"">$c6$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co7"">$c7$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co8"">$c8$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co9"">$c9$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                ' Closes the row of three blocks and the 800px top table. Every later section is
                ' its own separate table.
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                ' A one-cell table whose 10px s-br2 cell adds vertical space between the top
                ' section and the amount section.
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br2""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                ' The amount and subject table has a 150px label column and a 650px value column,
                ' together filling 800px.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 見積金額 -->")
                ' A 1px rule above and below frames the total amount line between two black lines.
                sPrintHtml += FormatHtml("        <tr><td class=""s-hr""      colspan=""2""></td></tr>")
                ' Full-width spaces indent the label. $6$ follows it inside the same cell, so its
                ' value prints inline after the label text rather than in a column of its own.
                sPrintHtml += FormatHtml("        <tr><td class=""s-price""   colspan=""2"">　　見積合計金額　　$6$</td></tr>")
                sPrintHtml += FormatHtml("        <tr><td class=""s-hr""      colspan=""2""></td></tr>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 件名 -->")
                sPrintHtml += FormatHtml("        <tr>")
                ' The subject label is indented with full-width spaces inside its 150px cell, and
                ' its value $1$ takes the 650px cell beside it.
                sPrintHtml += FormatHtml("            <td class=""s-subject"" colspan=""1"" width=""150px"">　　　件名</td>")
                sPrintHtml += FormatHtml("            <td class=""s-subject"" colspan=""1"" width=""650px"">$1$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br2""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <!-- 見積詳細 -->")
                ' Item grid. A black table background with cellspacing 1 and white cells draws 1px
                ' lines between every cell. The column widths 450, 50, 50, 100 and 100 add up to
                ' 750px, so the browser spreads the remaining 50px of the 800px table across the
                ' columns.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                ' The header order must match $b0$ to $b4$ in the row template and the alignment
                ' classes s-body0 to s-body4. Content is left-aligned, quantity and unit are
                ' centred, and unit price and amount are right-aligned.
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""450px"">見積内容</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px"">数量</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px"">単位</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">単価</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">金額</td>")
                sPrintHtml += FormatHtml("        </tr>")
                ' A single-line row template. $b$ comes before the tr, $cr$ comes before each cell
                ' and before the closing tag, and $b0$ to $b4$ fill the five cells in header
                ' order. No statement here expands or replaces these markers; they are passed to
                ' FormatHtml as written.
                sPrintHtml += FormatHtml("        $b$<tr>$cr$<td class=""s-body0"">$b0$</td>$cr$<td class=""s-body1"">$b1$</td>$cr$<td class=""s-body2"">$b2$</td>$cr$<td class=""s-body3"">$b3$</td>$cr$<td class=""s-body4"">$b4$</td>$cr$</tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                ' A 5px gap between the item grid and the notes box.
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <!-- 備考 -->")
                ' The notes box nests a white 798px table inside a black 800px table with
                ' cellpadding 1. The black shows around it as a 1px frame: 800px minus 1px on each
                ' side leaves 798px.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#000000"" cellpadding=""1"" cellspacing=""0""><tr><td>")
                sPrintHtml += FormatHtml("        <table width=""798px"" border=""0"" bgColor=""#ffffff"" cellpadding=""1"" cellspacing=""1"">")
                ' One template row for the notes. The trailing &nbsp; keeps an empty note row from
                ' collapsing to zero height.
                sPrintHtml += FormatHtml("            $n$<tr><td class=""s-note"">$n0$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("        </table>")
                sPrintHtml += FormatHtml("    </td></tr></table>")
                ' Closes the quotation body. The closing html tag is added after the Select Case,
                ' for every layout.
                sPrintHtml += FormatHtml("</body>")

            ' Delivery layout with four documents in sequence, all using the same tokens. $0$ is
            ' the document number, $1$ the recipient, $2$ the tax rate, $3$ the sum of the amount
            ' column, $4$ the tax and $5$ the tax-included total. Every document repeats them, so
            ' $0$ and $date$ each appear four times, and $1$ appears seven times: twice on each of
            ' the first three documents, counting the commented cell, and once on the receipt.
            Case "RenreTix111"

                ' INIファイル 読み込み(印鑑)
                s(0) = oIni.IniFileRead("Stamp", "img", "", sIni)
                ' The same numeric checks as the quotation branch, but the keys come from a Stamp
                ' section, named img, top, left, height and width. The values are read once here
                ' and reused for all three seals in this branch.
                s(1) = oIni.IniFileRead("Stamp", "top", "", sIni)
                If IsNumeric(s(1)) = False Then
                    s(0) = ""
                End If
                s(2) = oIni.IniFileRead("Stamp", "left", "", sIni)
                If IsNumeric(s(2)) = False Then
                    s(0) = ""
                End If
                s(3) = oIni.IniFileRead("Stamp", "height", "", sIni)
                If IsNumeric(s(3)) = False Then
                    s(0) = ""
                End If
                s(4) = oIni.IniFileRead("Stamp", "width", "", sIni)
                If IsNumeric(s(4)) = False Then
                    s(0) = ""
                End If

                sPrintHtml += FormatHtml("<body topmargin=""8"" leftmargin=""8"">")

                ' The first seal, emitted before the delivery note.
                If s(0) <> "" Then
                    sPrintHtml += FormatHtml("    <!-- 印鑑 -->")
                    sPrintHtml += FormatHtml(String.Concat("    <img src=""", s(0), """ style=""position: absolute; top: ", s(1), "px; left: ", s(2), "px;"" height=""", s(3), "px"" width=""", s(4), "px"" />"))
                End If

                sPrintHtml += FormatHtml("")
                ' Unlike the quotation, the title, number, date and recipient all sit in the left
                ' 400px block. The title takes a 200px cell, and the number is right-aligned in
                ' the remaining two columns.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 相手先 -->")
                sPrintHtml += FormatHtml("        <td width=""400px"" valign=""top"">")
                sPrintHtml += FormatHtml("            <table width=""400px"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("                <!-- タイトル・納品No. -->")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-title2"" colspan=""1"" width=""200px"">納品書</td>")
                ' The number follows a fixed No. prefix. With $0$ as 1234, the cell reads No.1234.
                sPrintHtml += FormatHtml("                    <td class=""s-number"" colspan=""2"">No.$0$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <!-- 日付 -->")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-date""   colspan=""3"">$date$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                ' A 10px gap separates the date from the recipient name.
                sPrintHtml += FormatHtml("                <tr><td class=""s-br2""  colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <!-- <td class=""s-user"" colspan=""3"" width=""380px"">$1$　様</td> -->")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""2"" width=""380px"">$1$</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""1"" width=""20px"">様</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                ' A fixed sentence stating that the goods below were delivered. This line changes
                ' between the delivery note, the invoice and the receipt; the copy repeats the
                ' delivery-note wording.
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""3"">下記の通り納品いたしました</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 隙間 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""88""></td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 使用者 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""300px"">")
                sPrintHtml += FormatHtml("            <table width=""300px"" border=""0"" cellpadding=""0"" cellspacing=""3"">")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br""></td></tr>")
                ' The issuer lines $c0$ to $c9$ use the same tokens and classes as in the
                ' quotation. They are repeated on the copy and the invoice, so each $cN$ appears
                ' three times in this layout.
                sPrintHtml += FormatHtml("                <tr><td class=""s-co0"">$c0$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co1"">$c1$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co2"">$c2$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co3"">$c3$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co4"">$c4$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co5"">$c5$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co6"">$c6$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co7"">$c7$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co8"">$c8$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co9"">$c9$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br2""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <!-- 納品詳細 -->")
                ' Delivery grid with columns of 370, 50, 100, 100 and 170px, 790px of the 800px
                ' table. The headers are item name, quantity, unit price, amount and remarks, so
                ' s-body0 to s-body4 make them left, centred, centred, right and right aligned.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">品名</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px"">数量</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">単価</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">金額</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px"">摘要</td>")
                sPrintHtml += FormatHtml("        </tr>")
                ' The same row template as the quotation, with $b0$ to $b4$ now filling item name,
                ' quantity, unit price, amount and remarks. It appears once in each of the four
                ' documents.
                sPrintHtml += FormatHtml("        $b$<tr>$cr$<td class=""s-body0"">$b0$</td>$cr$<td class=""s-body1"">$b1$</td>$cr$<td class=""s-body2"">$b2$</td>$cr$<td class=""s-body3"">$b3$</td>$cr$<td class=""s-body4"">$b4$</td>$cr$</tr>")
                ' The total row reuses header styling. Only its amount cell holds a value, $3$, so
                ' the total sits directly under the amount column of the rows above it.
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">合計</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px""></td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px""></td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">$3$</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                ' Tax summary. An 800px holder table with empty 370px and 170px side cells places
                ' the 260px box between them (370 + 260 + 170 = 800), matching the item-name and
                ' remarks widths of the grid above.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellspacing=""0"" cellpadding=""0"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("        <td width=""370px""></td>")
                sPrintHtml += FormatHtml("        <td width=""260px"">")
                ' The black background and 1px cell spacing frame the three summary rows the same
                ' way as the grid. The rows are tax rate, tax amount and tax-included total.
                sPrintHtml += FormatHtml("    <table width=""260px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税率</td>")
                ' $2$ is followed by a full-width percent sign, so its value should be the bare
                ' number; 10 prints as 10％.
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$2$％</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">消費税等</td>")
                ' $4$ is the tax amount, printed right-aligned in the 100px value cell.
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$4$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税込合計金額</td>")
                ' $5$ is the tax-included total, the last line of the summary box.
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$5$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        <td width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                ' A page break after the delivery note, so the copy begins on the next printed
                ' page.
                sPrintHtml += FormatHtml("    <p class=""s-page""></p>")

                ' 印鑑(控)
                If s(0) <> "" Then
                    ' The second seal, with the same tag and coordinates as the first, emitted
                    ' before the copy.
                    sPrintHtml += FormatHtml("    <!-- 印鑑 -->")
                    sPrintHtml += FormatHtml(String.Concat("    <img src=""", s(0), """ style=""position: absolute; top: ", s(1), "px; left: ", s(2), "px;"" height=""", s(3), "px"" width=""", s(4), "px"" />"))
                End If

                sPrintHtml += FormatHtml("")
                ' From here to the next page break, the markup repeats the delivery note line for
                ' line except for the title. A change to the shared parts of one document has to
                ' be made in each of the four.
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 相手先 -->")
                sPrintHtml += FormatHtml("        <td width=""400px"" valign=""top"">")
                sPrintHtml += FormatHtml("            <table width=""400px"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("                <!-- タイトル・納品No. -->")
                sPrintHtml += FormatHtml("                <tr>")
                ' The title marks this document as the copy; its number cell keeps the same $0$.
                sPrintHtml += FormatHtml("                    <td class=""s-title2"" colspan=""1"" width=""200px"">納品書(控)</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-number"" colspan=""2"">No.$0$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <!-- 日付 -->")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-date""   colspan=""3"">$date$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br2""  colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <!-- <td class=""s-user"" colspan=""3"" width=""380px"">$1$　様</td> -->")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""2"" width=""380px"">$1$</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""1"" width=""20px"">様</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""3"">下記の通り納品いたしました</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 隙間 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""88""></td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 使用者 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""300px"">")
                sPrintHtml += FormatHtml("            <table width=""300px"" border=""0"" cellpadding=""0"" cellspacing=""3"">")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br""></td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co0"">$c0$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co1"">$c1$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co2"">$c2$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co3"">$c3$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co4"">$c4$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co5"">$c5$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co6"">$c6$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co7"">$c7$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co8"">$c8$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co9"">$c9$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br2""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <!-- 納品詳細 -->")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">品名</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px"">数量</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">単価</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">金額</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px"">摘要</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        $b$<tr>$cr$<td class=""s-body0"">$b0$</td>$cr$<td class=""s-body1"">$b1$</td>$cr$<td class=""s-body2"">$b2$</td>$cr$<td class=""s-body3"">$b3$</td>$cr$<td class=""s-body4"">$b4$</td>$cr$</tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">合計</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px""></td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px""></td>")
                ' As on the delivery note, the copy's total row shows only $3$, in the amount
                ' column.
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">$3$</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellspacing=""0"" cellpadding=""0"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("        <td width=""370px""></td>")
                sPrintHtml += FormatHtml("        <td width=""260px"">")
                sPrintHtml += FormatHtml("    <table width=""260px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税率</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$2$％</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">消費税等</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$4$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税込合計金額</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$5$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        <td width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                ' A page break after the copy, so the invoice begins on a new page.
                sPrintHtml += FormatHtml("    <p class=""s-page""></p>")

                ' 印鑑(請求)
                If s(0) <> "" Then
                    sPrintHtml += FormatHtml("    <!-- 印鑑 -->")
                    ' The third and last seal, emitted before the invoice.
                    sPrintHtml += FormatHtml(String.Concat("    <img src=""", s(0), """ style=""position: absolute; top: ", s(1), "px; left: ", s(2), "px;"" height=""", s(3), "px"" width=""", s(4), "px"" />"))
                End If

                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 相手先 -->")
                sPrintHtml += FormatHtml("        <td width=""400px"" valign=""top"">")
                sPrintHtml += FormatHtml("            <table width=""400px"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("                <!-- タイトル・納品No. -->")
                sPrintHtml += FormatHtml("                <tr>")
                ' Invoice title. The number cell keeps No.$0$, so the invoice prints the same
                ' number as the delivery note and its copy.
                sPrintHtml += FormatHtml("                    <td class=""s-title2"" colspan=""1"" width=""200px"">請求書</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-number"" colspan=""2"">No.$0$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <!-- 日付 -->")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-date""   colspan=""3"">$date$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br2""  colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <!-- <td class=""s-user"" colspan=""3"" width=""380px"">$1$　様</td> -->")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""2"" width=""380px"">$1$</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""1"" width=""20px"">様</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                ' The invoice wording asks for payment of the items below. The grid and tax
                ' summary that follow are identical to those on the delivery note.
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""3"">下記の通りご請求申し上げます</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 隙間 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""88""></td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 使用者 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""300px"">")
                sPrintHtml += FormatHtml("            <table width=""300px"" border=""0"" cellpadding=""0"" cellspacing=""3"">")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br""></td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co0"">$c0$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co1"">$c1$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co2"">$c2$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co3"">$c3$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co4"">$c4$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co5"">$c5$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co6"">$c6$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co7"">$c7$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co8"">$c8$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-co9"">$c9$&nbsp;</td></tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br2""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <!-- 納品詳細 -->")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">品名</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px"">数量</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">単価</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">金額</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px"">摘要</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        $b$<tr>$cr$<td class=""s-body0"">$b0$</td>$cr$<td class=""s-body1"">$b1$</td>$cr$<td class=""s-body2"">$b2$</td>$cr$<td class=""s-body3"">$b3$</td>$cr$<td class=""s-body4"">$b4$</td>$cr$</tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">合計</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px""></td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px""></td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">$3$</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellspacing=""0"" cellpadding=""0"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("        <td width=""370px""></td>")
                sPrintHtml += FormatHtml("        <td width=""260px"">")
                sPrintHtml += FormatHtml("    <table width=""260px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税率</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$2$％</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">消費税等</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$4$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税込合計金額</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$5$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        <td width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                ' A page break after the invoice. No seal img is emitted before the receipt that
                ' follows.
                sPrintHtml += FormatHtml("    <p class=""s-page""></p>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 相手先 -->")
                sPrintHtml += FormatHtml("        <td width=""400px"" valign=""top"">")
                sPrintHtml += FormatHtml("            <table width=""400px"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
                sPrintHtml += FormatHtml("                <!-- タイトル・納品No. -->")
                sPrintHtml += FormatHtml("                <tr>")
                ' Goods receipt. Its title, number and date rows match the other documents, but
                ' the recipient's role changes, as the rows below show.
                sPrintHtml += FormatHtml("                    <td class=""s-title2"" colspan=""1"" width=""200px"">物品受領書</td>")
                sPrintHtml += FormatHtml("                    <td class=""s-number"" colspan=""2"">No.$0$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <!-- 日付 -->")
                sPrintHtml += FormatHtml("                <tr>")
                sPrintHtml += FormatHtml("                    <td class=""s-date""   colspan=""3"">$date$</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br2""  colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                ' The commented alternate cell here holds no $1$, and the live cell before the
                ' honorific is empty, so the left block prints only the honorific.
                sPrintHtml += FormatHtml("                    <!-- <td class=""s-user"" colspan=""3"" width=""380px"">　様</td> -->")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""2"" width=""380px""></td>")
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""1"" width=""20px"">様</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-hr""   colspan=""3""></td></tr>")
                sPrintHtml += FormatHtml("                <tr>")
                ' A fixed sentence stating that the goods below were received.
                sPrintHtml += FormatHtml("                    <td class=""s-user"" colspan=""3"">下記の通り受領いたしました</td>")
                sPrintHtml += FormatHtml("                </tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 隙間 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""88""></td>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("        <!-- 使用者 -->")
                sPrintHtml += FormatHtml("        <td valign=""top"" width=""300px"">")
                sPrintHtml += FormatHtml("            <table width=""300px"" border=""0"" cellpadding=""0"" cellspacing=""3"">")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br""></td></tr>")
                ' The right block, which holds the ten issuer lines on the other documents, shows
                ' only $1$ right-aligned, then a 10px gap, then the seal character on its own
                ' line.
                sPrintHtml += FormatHtml("                <tr><td class=""s-user2"">$1$</td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-br2""></td></tr>")
                sPrintHtml += FormatHtml("                <tr><td class=""s-user2"">印</td></tr>")
                sPrintHtml += FormatHtml("            </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br2""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <!-- 納品詳細 -->")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">品名</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px"">数量</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">単価</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">金額</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px"">摘要</td>")
                sPrintHtml += FormatHtml("        </tr>")
                ' The fourth copy of the row template, with the same grid, total row and tax
                ' summary as the other documents.
                sPrintHtml += FormatHtml("        $b$<tr>$cr$<td class=""s-body0"">$b0$</td>$cr$<td class=""s-body1"">$b1$</td>$cr$<td class=""s-body2"">$b2$</td>$cr$<td class=""s-body3"">$b3$</td>$cr$<td class=""s-body4"">$b4$</td>$cr$</tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""370px"">合計</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""050px""></td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px""></td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""100px"">$3$</td>")
                sPrintHtml += FormatHtml("            <td class=""s-head"" width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table><tr><td class=""s-br""      colspan=""2""></td></tr></table>")
                sPrintHtml += FormatHtml("")
                sPrintHtml += FormatHtml("    <table width=""800px"" border=""0"" bgColor=""#ffffff"" cellspacing=""0"" cellpadding=""0"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("        <td width=""370px""></td>")
                sPrintHtml += FormatHtml("        <td width=""260px"">")
                sPrintHtml += FormatHtml("    <table width=""260px"" border=""0"" bgColor=""#000000"" cellspacing=""1"" cellpadding=""1"">")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税率</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$2$％</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">消費税等</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$4$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("        <tr>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""150px"">税込合計金額</td>")
                sPrintHtml += FormatHtml("            <td class=""s-body3"" width=""100px"">$5$</td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("        </td>")
                sPrintHtml += FormatHtml("        <td width=""170px""></td>")
                sPrintHtml += FormatHtml("        </tr>")
                sPrintHtml += FormatHtml("    </table>")
                sPrintHtml += FormatHtml("")
                ' Closes the body after the receipt's tax summary. No page-break paragraph follows
                ' the last document.
                sPrintHtml += FormatHtml("</body>")

            ' Matched explicitly but containing no statements, so the head, with its $sN$ and $wN$
            ' tokens, is followed directly by the closing tag.
            Case "RenreTix121"

        End Select

        ' Runs after every branch, so each result ends with the closing html tag, even when no
        ' body was added.
        sPrintHtml += FormatHtml("")
        sPrintHtml += FormatHtml("</html>")

        ' The returned string keeps every $…$ token, including $b$, $cr$ and $n$, as written in
        ' the statements above; no statement in this function substitutes any of them.
        Return sPrintHtml
    End Function

End Class
