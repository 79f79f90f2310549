' Checks a license key typed into four text boxes against a fixed in-memory list. On a match it
' records the key in the application settings and hands control to the main form.
' btmRegister_Click joins the boxes and passes the result to KeyCheck, which scans the list. On a
' match it writes three settings to My.Settings: the key, the C: drive's volume serial number from
' GetHddLabel, and a registration timestamp. It also puts the key into frmMain's configuration and
' saves. The form then closes and calls frmMain.InitializeSequence. A failed check only shows an
' error and leaves everything as it was.
Imports System.Collections.ObjectModel
Imports System.Management

''' <summary>
''' The form's only own state is the read-only key list and the four input boxes. Nothing in the
''' class changes after construction, so a click can be repeated any number of times without setup.
''' </summary>
Public Class frmLicenseKey

    ''' <summary>
    ''' Upper bound of the scan in KeyCheck, which reads indices 0 through LICENSE_KEY_MAX - 1. The
    ''' list below holds exactly this many entries, so the constant and the list must change
    ''' together. A larger constant would index past the end; a smaller one would leave the last
    ''' entries unreachable.
    ''' </summary>
    Private Const LICENSE_KEY_MAX As Integer = 1000

    ''' <summary>
    ''' The accepted keys, each 16 characters of uppercase hex digits. Four boxes of four characters
    ''' join to exactly this length. Array.AsReadOnly wraps the array so code holding the collection
    ''' cannot add, remove or replace entries. The field is per instance and is rebuilt each time
    ''' the form is created. Order only affects how soon KeyCheck finds a match, not whether it
    ''' does.
    ''' </summary>
    Private ReadOnly LICENSE_KEY As ReadOnlyCollection(Of String) = _
        Array.AsReadOnly(New String() { _
                "715A89C8C65C4D06", _
                "63DAB55E477C5E92", _
                "F57B2411508788B5", _
                "CD04638D4BC4171D", _
                "6C3F398F5567E8AC", _
                "581DABC856843980", _
                "9A3FA4C5B0B1ED0C", _
                "24B7C9C7E4554D10", _
                "C0CB417F931C6022", _
                "536E566DA3311D53", _
                "C0C15A22977A1AD2", _
                "01303D5DE8A05128", _
                "70B3B5826E37AA0C", _
                "F370FA7154190F30", _
                "7F8A0A9A6A34AF62", _
                "DB81FE8E8F2BBEDB", _
                "94CF04FC9F64942A", _
                "0418504CA731B1B4", _
                "CB20219E2EBE0445", _
                "A9EB9F9D19D28E5B", _
                "3FB2032562193CAC", _
                "5E4B74099868AB48", _
                "45D7EA94FAACDC24", _
                "C8BEBA055DC001AB", _
                "2FF3267C9FD87920", _
                "E8C1CFA59561E32A", _
                "F78E2B7C5F8656CE", _
                "8E8E4AC17FF34C76", _
                "2E9AFE91AB5C1289", _
                "E7B06D2108FC61DA", _
                "63AE1B56C7DC2B53", _
                "6A31F313AC7B077C", _
                "60A8887E670FF2D9", _
                "08310A8752649053", _
                "61005C8A1DB4DF1A", _
                "0774D9E20A5F757E", _
                "D9C7446A02BAB0D6", _
                "E0B7BEB45E3926BB", _
                "04DF3FEBEDAF8686", _
                "C9CEEC73BDA77343", _
                "72D619B2386CD129", _
                "2652DAEBF2EF3485", _
                "BB4A1D831D8F2563", _
                "A8FDD07802BD1F5B", _
                "A68B9F5BEC6A664C", _
                "26F7A144B5BFDAC2", _
                "C300FA83A971AA8F", _
                "3DA74FFBF6B65EEF", _
                "E4FB2AA7510FB36A", _
                "F4814D6B3195B5B7", _
                "4F48130C67BF7BA2", _
                "B8DA0CB14BCDF279", _
                "EBC3CCE42B47BFE7", _
                "ABD49A598358E53C", _
                "3200DA2590610234", _
                "776F80FDFAE6DD6B", _
                "38A7F80D32048FF7", _
                "87A8AE5362F50B00", _
                "481DA3A48FF84BD3", _
                "6D86ED6665186214", _
                "579910B48E4E6663", _
                "9ECBB1600FB91532", _
                "3EC2515638CEE48C", _
                "01929E69F478776F", _
                "5ECDA386534A6D3D", _
                "D82B050DE511D2F2", _
                "59F22B9E086102CC", _
                "283028933BFBBF70", _
                "9025B2130AA97441", _
                "D3EB4EA83CAFE895", _
                "3DFDD1BC38C51117", _
                "AFE3AF7CC98A0C43", _
                "11E1443184AEEE22", _
                "8FE553BDAFBDD40A", _
                "28C54D7B2DA839E0", _
                "B62B731C4FA3D92C", _
                "C797826F94DD7B91", _
                "E01B39F0BE9D81E8", _
                "E63289EB3EEBB62C", _
                "DF36B90A630F299E", _
                "D6A72D7378006B5F", _
                "FCFACD235DB0C504", _
                "0B51126CBECE1415", _
                "A3DDA2968A13337D", _
                "A9429FDE59774B7C", _
                "EBAD3050973B268F", _
                "E4CDC5A8DDC8DBBD", _
                "D8C8A1177C3175B1", _
                "C17EF4CC118C440F", _
                "E840710B3D384880", _
                "20F04215541108F2", _
                "E65354626302072A", _
                "1F5AA39EC4B9BAC8", _
                "D6253AC78934C238", _
                "7304CB2004500D22", _
                "672DEA64F817CC1F", _
                "D59558033ABDB77E", _
                "3F374B77EEEDA7D6", _
                "DFEB6A9051BEAFE3", _
                "0F6783B03B2D93B7", _
                "0CF5EDA28B2E4378", _
                "B7E69724D4FA6E94", _
                "89C5DC7ADB37D47B", _
                "32B45AEA47D16772", _
                "B00FF9E4D6D9F251", _
                "B5236BD6A178E8DA", _
                "FB373BB4EF080F5A", _
                "B36ECC6609721961", _
                "273B9D0A4DA887EA", _
                "30AA75083B98384B", _
                "164A2A5A8A3E4406", _
                "E5A94359DF0CEFAF", _
                "E81CF897427D307B", _
                "D1D93C117B69B2C1", _
                "303BB8D41356F223", _
                "E487D087F044A0C0", _
                "96E2946D4EDF423C", _
                "2E88AD74C98ABAD3", _
                "DEF5F5F28AD6C954", _
                "3563FCECD41222C7", _
                "F3CFF966B26409FE", _
                "8DE90F61BD8EA245", _
                "2DDABDF2B8A5BBD4", _
                "378D0A14D53C9818", _
                "5052C9414F81DFF8", _
                "F0B39A1DF26E10A4", _
                "C4D0E70951D85789", _
                "82F770E4AB974E5A", _
                "8B0D732B3A5EBCAD", _
                "E9F1D9ACDEC90B08", _
                "D08FB35E44B75A4A", _
                "B7D5A1A1FDDD9FD9", _
                "D9C850E14ED13042", _
                "C91B48B5C9CE453B", _
                "912BE127F3EDE504", _
                "94881B831CD8706A", _
                "457C606E200D8E82", _
                "F07353455727FD7A", _
                "EBA996B88B8AD8CC", _
                "1A5929398A924E13", _
                "293E7148B9F3228C", _
                "C24F6ABC5723BA36", _
                "F19ECEE5DEE45928", _
                "FD52B9E40832EBC2", _
                "A2D411E725AF2226", _
                "E163AFA98233CB34", _
                "61F4F85E288C6230", _
                "5DAEC884B39805EC", _
                "A62151B4FA00B1FA", _
                "64410EDE2553C8D5", _
                "3EF7EECCC267BC60", _
                "428B913D07C44741", _
                "312710BD1ED68168", _
                "D2BDC3B96F829B07", _
                "E37761700D9E0CD7", _
                "5255D79E1737BE78", _
                "F79AF481FFBA9EEE", _
                "C7A2D3874BDA6865", _
                "FBEC555A873F345D", _
                "33D99FDFC9A41EF3", _
                "FCEB776DAE97584A", _
                "8911B2E9B6FECDE1", _
                "1BA11B1D1BDB73A8", _
                "9EFB1099AECCF64F", _
                "AE494A48E95906E7", _
                "435F5A17DFB350FE", _
                "C830E303071D7A5F", _
                "2EFFAA2C917B09BF", _
                "77C1158334657847", _
                "07EEE29BEA28039E", _
                "37495CCDABB3A29D", _
                "75475E62FB4353FB", _
                "1EA3AC3495A2D206", _
                "3AB2B03AE04C57F0", _
                "FD38927C6193B672", _
                "A3F81ECB7C766DB6", _
                "75D3600D147A8F0F", _
                "E01405BC7933171F", _
                "1711681A87B7362C", _
                "5F03F7CD307B3ED0", _
                "9CCCCB34B837B904", _
                "572D980A9BDFD59D", _
                "DD036B260E6D0DD5", _
                "A95B5BECFDDDC69C", _
                "6090780E7CD853A9", _
                "414597A5F2084223", _
                "D6450D5DA9E1EC52", _
                "0CBC250017AF1FB0", _
                "9AADA6F28CC55F3A", _
                "2A6852705596966E", _
                "47356DA9330BE0FF", _
                "9FB9B08870B8C593", _
                "053508E7CE07DC22", _
                "1DCB4F4C17BC8F22", _
                "F77327AECCBE4550", _
                "20FEB7A920C6B300", _
                "984DE1D13CACDB56", _
                "1AA2F301F990A66C", _
                "1ACFF6D3C97849E6", _
                "6FFF4B5210E25CF9", _
                "CD69383F392BE156", _
                "4AA92EA96F33E2A7", _
                "78EE0AB385E816CB", _
                "B0671A1E19D95C00", _
                "E3C69084C9BBDEC4", _
                "BA345949C2EB1A95", _
                "21A50B5CC116FDF9", _
                "38662D852B1B8382", _
                "FFED36B2235937CE", _
                "7B5BB1D2DC0EEC0A", _
                "56735FAE94F9B4AC", _
                "866BC8B4B87F3C52", _
                "5E77B33B9E572CAA", _
                "61B4D3C23FD15E94", _
                "D430A9372123DF80", _
                "08E7E763C8949B53", _
                "DD06DB2E3D3CDD4F", _
                "494B51DA519F909C", _
                "84404804C1710B70", _
                "88B1C60897220454", _
                "4CD1904A72C44A17", _
                "6CE9A6C0985EB20C", _
                "BC8C54D3D7BCF935", _
                "F929CDF5F93847B1", _
                "E19DBD609DEF6A3E", _
                "01AC4D06D375206B", _
                "A5D4D9F86BD4EAFA", _
                "31360F3707075949", _
                "99FC367F96C05E60", _
                "999D5AA1852DAF4B", _
                "005AF9D0252B7A2E", _
                "7B30C4FE6F54DC00", _
                "336118888C99E313", _
                "0383FD337C1BAB3A", _
                "EEB9D766891F6502", _
                "F0E8CE9B4E070DCB", _
                "99E19922E48034FC", _
                "8BE5852EEAE5A0F8", _
                "6A8CFBBDB2FD4D35", _
                "8AA9BF0CAC87A2EA", _
                "752382CF75EEBFB3", _
                "EE3D2589D523B57E", _
                "C4734B23117FBE61", _
                "9F8A28A8FDDF56E9", _
                "89FD5FBF716A186A", _
                "6FD43F5B682EB9A1", _
                "2577610601B70AB7", _
                "68229409584FFFEF", _
                "A190634850663533", _
                "505747AD52207E19", _
                "6069B24638331571", _
                "80ED21B5C743A7CC", _
                "0E554E872D995128", _
                "0C1E46BB2FDD9E46", _
                "27568FDEFE9DE310", _
                "A9EAA6350ECE7641", _
                "E67664A4B0E4BFAE", _
                "CA503601711E3887", _
                "C96BEA25F9C54461", _
                "642B30EDFEC605DC", _
                "68C668E008CC3DA0", _
                "33150C3E0217D722", _
                "C1621D8A052DFECA", _
                "E029B29D7372FF79", _
                "D5B15A4FB0F4FAA9", _
                "B03D0C5B6E6F5527", _
                "CDEB69E26CCF820C", _
                "CA59424A38980387", _
                "AF4F568BE616189A", _
                "CA791FAE79F31527", _
                "AF244129D03B9D1B", _
                "C8EB923F4EE5A623", _
                "FD2F8A15A9FFECE7", _
                "C3B5A3D73C01511E", _
                "04AEECA2CF02EF37", _
                "2AF453AA32CDC3C2", _
                "C2A57048701042D9", _
                "A047F513582842B3", _
                "92486134EE84609F", _
                "BA759ED775784782", _
                "BEB532F7FD1A22E9", _
                "E6E3F66CB1B0126C", _
                "3DD1A3D018C4228C", _
                "2ADEAC34DA5A106E", _
                "E08A815FEB1A9701", _
                "253269F8701B4AB8", _
                "E29E23D1724B6F88", _
                "10D9C1214D2CF2A9", _
                "8215A4E64CE310B5", _
                "2A75F84CF58CBF6F", _
                "1A9923AF71B2429E", _
                "4C19F3D18D20C69E", _
                "5B3C51226BE574D8", _
                "7DD6BD9CFDD2066F", _
                "B228CC38264528FE", _
                "29AD962E3B1BE832", _
                "450242227DCD57FB", _
                "CDF8DFF57A9133A7", _
                "0580E79F8698F3B1", _
                "DC1340C8AFA373C0", _
                "76E1DFCA1C5DD776", _
                "914EF91B0F057E75", _
                "6F7D8D48D37AF73E", _
                "96FB40D633FC0380", _
                "1C2BD6440A6D541C", _
                "CB58F7E63BC4EF9C", _
                "BE4CB499778F3C8F", _
                "B65B735E149F7469", _
                "7CF84141903C266B", _
                "DB73053FCA07BCFA", _
                "16DBCF9FA24D967F", _
                "9CF4CCE49022FAE6", _
                "793F03013B2E5C5C", _
                "4D9AE73DD9D82D29", _
                "05451A36B14FCE94", _
                "02EA356CC37E5106", _
                "8A49915E48CB7D6A", _
                "47F95E640B3B1970", _
                "BAA7616F8D411065", _
                "E33DB817C7CF1710", _
                "6B99AD1DDA99302B", _
                "948C25DE5EADA1CF", _
                "1425361D981662B1", _
                "E5ED00DF3AF9890C", _
                "A553A40C2578DFB1", _
                "8E0C30FEF858BA59", _
                "5E275BC7A0822680", _
                "8D4B5BA2679379A3", _
                "26468751D1194A2F", _
                "19387D372B4F3650", _
                "B228E1211387F8CD", _
                "BF28CDE41DC13A2F", _
                "707F5BAC19A0CD7E", _
                "B09094BD39A07177", _
                "E75E8E83676456E8", _
                "1070F2759EBAB508", _
                "F4F6DB1B1E5A1751", _
                "4ED67D694F54FA57", _
                "71A6A654F1DC953C", _
                "3AF92A0CA934C3B3", _
                "EF384542E98E6B4D", _
                "6FADD5DE53172ECE", _
                "BDE9299608CF908A", _
                "63311EF013D4DA14", _
                "CA1DFAAC52A9458F", _
                "66DB0935A4530E60", _
                "71A96A676E21D6D4", _
                "B11E01B25A19A8B0", _
                "06AEFBB58481A0BC", _
                "A46E910176424027", _
                "34B7B2089CCDC192", _
                "6A32B86649F68F3F", _
                "5A59792CA09E03C4", _
                "4A4C3DD8CD8427A6", _
                "47D1F1FFC32C63CC", _
                "CCFEA10324021F3B", _
                "7C261F0044293A31", _
                "D2E8544699431EE2", _
                "49EA224829343718", _
                "F5F142BA01D99535", _
                "7D909ADE4B72517C", _
                "BDD18EC92B2C91E0", _
                "EFD77D9AC5EB12D9", _
                "7692663A59D667F9", _
                "CD90ECCB9839D450", _
                "5827EDE9566482AA", _
                "C95965D662C68CC9", _
                "48A37D8B136583D0", _
                "CBC58EC7CF48F305", _
                "40849EB22601064A", _
                "8A4A3B11158C9E1D", _
                "3C6C326E648DF5B8", _
                "D1F9B027E1F399E0", _
                "CC9276C7D1CED45A", _
                "CB3EC65AA5AFB9DB", _
                "2BB9E27B6CF1BE61", _
                "5B713E67570E75B6", _
                "77AF955188DDECE4", _
                "9F2B4A55627C1025", _
                "90F95A510873B56E", _
                "EA10946C52551E95", _
                "7C6FAA45299F06AB", _
                "06266EEBFFB0244B", _
                "022D5FCE595831C8", _
                "4DED2695C597CE3E", _
                "D65E470EB2753707", _
                "4B8BF9E6D5AAC0ED", _
                "39414EAB11B67C00", _
                "9F3C20619863E7CE", _
                "CD76C9A3EDADD5CD", _
                "6E741849CB0E932C", _
                "705DD25890E29049", _
                "EC22E434C359AAD1", _
                "B939AE8FBB550811", _
                "9B375ADE976BAB5B", _
                "DF771341E49EF908", _
                "A89A200EBA07B9CA", _
                "AF4F835917493082", _
                "FBDE1E719F235BA9", _
                "6196DE0E8ED3C3DE", _
                "63F1E84D703DEFF0", _
                "60C9470A308303D3", _
                "76B0658D07CC95EB", _
                "19432A3B5AFBBB10", _
                "20296B7D560A7F94", _
                "9F17CBA993159B00", _
                "1A3DA6BDFEAF2BAA", _
                "6B172D515A425943", _
                "415FE90A43AAB810", _
                "40ADE4CA4AD58303", _
                "3032DD47325E1F7E", _
                "A06EBAF14335927A", _
                "E643496909B8707A", _
                "456554A726D8568F", _
                "61347E9E151C199D", _
                "6B032B870602FDA7", _
                "F252AFD569DBB2D4", _
                "A8DAADB98C90A5B9", _
                "4FC4731F3D287DBD", _
                "4E552689B35BFE80", _
                "64060870BDE8DC1C", _
                "09B9B5EA6C7FA2D9", _
                "9A739E6B0E154C02", _
                "0C745D474FFE4607", _
                "E5A9A5830BCD9ED0", _
                "DA4ACCBFB072F01E", _
                "BAA9479D337FB293", _
                "A14FA4AA8618750F", _
                "2F6BEB16A3E8EF4A", _
                "832C4F486A4F3741", _
                "1CDF007A27E109AC", _
                "C76312FDDA146292", _
                "E2A2BD6815E77523", _
                "2EA7F41CDE630411", _
                "267D36D2EB5514BE", _
                "FBD72090A420B58C", _
                "0DDD8D9967AF496D", _
                "89E6A1954F33599E", _
                "3272F171670F982A", _
                "DD8E7C074716036F", _
                "FFFE02886FE447DE", _
                "63FD093B7DAB9E6F", _
                "1E2418034A2783E8", _
                "D8A5FEDE3F855EE5", _
                "714932CBAE28E435", _
                "7BB40D56ECACE61C", _
                "C5CE392FA6F9E733", _
                "15AC2168EECF2FA1", _
                "DB00231AEA656EA3", _
                "064BDC701380468A", _
                "3AE237F8643D0F3B", _
                "61499B71FB47B21D", _
                "D0A1BACDCBF54C70", _
                "44C74294BA738EEB", _
                "5AB975BC98BF5897", _
                "C56AFDAE46866806", _
                "9472272AE243D693", _
                "1FE0481282DD669B", _
                "C7825FEEDE2FC510", _
                "BBF8A9A66CE64D49", _
                "1E94F5B3B59D7796", _
                "42C8CE2BE18C6D6D", _
                "E15CFBDD43A043CC", _
                "E981004360EED42E", _
                "3A693B9C3E8DECE1", _
                "6C4F98FC77AC3ECC", _
                "1F4AAFDE5715AE81", _
                "0BE226D73CB17B33", _
                "0B14D179253B14EA", _
                "F8D6F34B92A81196", _
                "897DC92D998B0731", _
                "989CB1D0DBC6EB8A", _
                "632C8F90BA230179", _
                "8ED1ABAB994DE4C3", _
                "CE16CDA1AA6DD28C", _
                "F3C6EFFBF892AA88", _
                "EB8BD5690702820F", _
                "382C312AD171FE24", _
                "04B8DB7F43581BC5", _
                "E6A1DF0E51F12BB0", _
                "DE1A3E2E0FD8E01A", _
                "0D588F7441B0E926", _
                "FDFD6F16A91DD6D1", _
                "047EAA2B979002C3", _
                "BB41DAE11C9D1112", _
                "C1FB3D3D02861710", _
                "A6A0CDAFEEE1FA37", _
                "5FBA57450A830181", _
                "61CC11C96DB1954A", _
                "6F57DB33F7AF6AFE", _
                "2E9FBBFCE1AFCFA8", _
                "F559A982116C741E", _
                "99CF779838B55A2B", _
                "787103924F8491BC", _
                "F93BD96802BD3D51", _
                "813D4C835B0C9BC3", _
                "A68E707060ADE362", _
                "CAF55A2ED4A84DE2", _
                "1E57A0FED7CC2E24", _
                "AA6A507DDAC8070F", _
                "1264274122B4EFBB", _
                "353A4FE69113777B", _
                "798D588E9151C157", _
                "19BA58B03AFA1D39", _
                "4F0B137A1A505C6F", _
                "F13E230C6B892B95", _
                "BD4E7F88942A6B70", _
                "C1557EEFCC3E5583", _
                "BE5EDE409691860D", _
                "36257FB46104947A", _
                "5584AC0740B26753", _
                "BC73DAEA754CC78E", _
                "6F50F7D8526A3EB8", _
                "95481DC0296950CD", _
                "E6D692AE6CDAB6EA", _
                "D819C485B76BCA4D", _
                "AEC417828BB92580", _
                "3FD455C71D083B0F", _
                "5249150904681EBF", _
                "035D9CA097EF4CA8", _
                "B75F5C5A316ECCA8", _
                "C73B01A01D717072", _
                "9DB67EC6C4CA763F", _
                "10CECBDFFE68E9E3", _
                "A2A233D201477832", _
                "1068E6A9E5192BD6", _
                "0016174C3B1E6A91", _
                "DA00D2886712A768", _
                "6413B2A31CB14062", _
                "9C9D4EEC45F8CCDD", _
                "B1336441A730CAD2", _
                "3ED48FD340E99CAA", _
                "BED1366C76C3805B", _
                "1FA0A0E0CB83844E", _
                "DA24A9027CA21E62", _
                "AAAC197C2D05CF42", _
                "CE45EDF2A9CCC8F4", _
                "D128D9493D0F7096", _
                "43E5E67E2A133D89", _
                "3ECFF6CA9311515D", _
                "BE4999D066FFDC4B", _
                "7E9B5DD4B6FD74C1", _
                "26A4FB4D274E7050", _
                "B88D0E9E5D5F3FAC", _
                "D1F33BAEC569FD2A", _
                "9182CD311359C6E8", _
                "5D04E2A4A4DD8378", _
                "DB9C43E6C16021C2", _
                "D1A556F601489DCA", _
                "E95D5D3365727B84", _
                "A5092F84802BF282", _
                "F88C1CCB36278AA6", _
                "DB07F59FB85D709E", _
                "5354A7CE54A22E3D", _
                "AE915FA2A44FA2BC", _
                "6D9B26049D9E6CA1", _
                "A23A9CFF55C9C48B", _
                "310053D4B529686D", _
                "22A03DCEA6CE2B90", _
                "FEA109F172A57183", _
                "DBF34F444E610003", _
                "D2E7A33E9561CF7A", _
                "BA14BFFD57758832", _
                "AB8C419E841EA1F5", _
                "78792E756A7AFA62", _
                "120285CF34ACFEA6", _
                "70FEA8C33849CFAB", _
                "D8F71254CAFBF72F", _
                "BCFF7BCA254F9193", _
                "3F7D562E297B7D89", _
                "C7BA12BD94A0303F", _
                "2E6C5CC03B431CA0", _
                "A1809CC24374295D", _
                "E15F6F2115D7C514", _
                "39DE50458891B925", _
                "ABA2B46B5C2A4AA9", _
                "EB632820D9542589", _
                "B9EA76CEEECA0F78", _
                "D8E750E089B4621D", _
                "AACB9459D075C856", _
                "D6DC8AE74CEF4696", _
                "EC97E02A95A97483", _
                "4201F24A8004B030", _
                "2F9F1FA590E95DA1", _
                "E95BC42B57AF59E6", _
                "69DBAEC948EFB943", _
                "AA3B4DAB185DBE6F", _
                "9B5A60F5A855D0F2", _
                "29462F0ED84DA0D0", _
                "E053744E8791E18F", _
                "C309EE26AF744663", _
                "153DA110BA04351A", _
                "FDD1965A2A1C76D1", _
                "8BE383FA4A19E317", _
                "E2F8B5F340984F00", _
                "5E96167F61BD5B12", _
                "7A5773E4756D1E13", _
                "652EA5A67DF40567", _
                "7CA907E0F43E3223", _
                "2D2BA0BAC2797B63", _
                "1E74B82BFC419FDE", _
                "D5CFC9E355A7B89F", _
                "1451804406E5F605", _
                "9EF7AE00243668B4", _
                "ECA5192E06233187", _
                "21C4E2E467A82CE8", _
                "52BD239A52784B0E", _
                "748A39C32055957C", _
                "4FED84C7ABB79107", _
                "0BC8AF398F09DC94", _
                "BA504C4D8EF32998", _
                "EF6F977D4120EAA9", _
                "2240F2B344E99748", _
                "E58DE20360425555", _
                "69EACFB67A2EFC11", _
                "82CD1B4C05CFD5A2", _
                "A01ADF70BF814940", _
                "38527BD68B00F45C", _
                "EB310BBBC7F353ED", _
                "7F849C4B06E38305", _
                "0DCC424B36E7D023", _
                "E4AFFB982D120C74", _
                "9E15F0CEF1CCBF3F", _
                "EED97B9442776F78", _
                "5CF252D2D902376F", _
                "BEF3998077661DAF", _
                "A2CA998483352F5F", _
                "E9600785024285E6", _
                "5A78DB86190B99B1", _
                "53187338718251C0", _
                "173FB74B11F24F7E", _
                "1581CC57418B6332", _
                "F48113FF472F0C7E", _
                "0298C36167694511", _
                "552175B5117C47AC", _
                "3E9294B63F308FB1", _
                "2660B89E51C0E6D6", _
                "6FE67CA0DC32BA2D", _
                "CBBEB092D8951ED9", _
                "FDF605FA6B43E62C", _
                "1B714B86FA786E45", _
                "78DFF739A4D8BD3E", _
                "BF05CE2E0051116A", _
                "DADB182858726128", _
                "A16B41F1366BF772", _
                "82432D6E1DA44499", _
                "33312F3C9D703FE2", _
                "3D19B7ABA37A2F8F", _
                "244683C40C0AA567", _
                "BA3D3CFBDE973B70", _
                "5D56C84BD625D42F", _
                "5C961E599F031FAF", _
                "6986CBFE70E449AC", _
                "490B8D6E777CB260", _
                "F0EA5F10D6E7BF14", _
                "89D3A12CC4DAAF97", _
                "E4470434425F3990", _
                "2D697B46F2AF4D97", _
                "57CF306D01952F20", _
                "AC6246EC3F0D724E", _
                "5C54ECD08FDAAB36", _
                "C36F7B1A18EFCF94", _
                "7F8694A0D09EE9F5", _
                "ABFD6DAC0B536980", _
                "372AC2CA6FA6D13D", _
                "61A268D6C0C4C1A0", _
                "15730C42D472D85F", _
                "C0C0D9E9E0C1F930", _
                "4D7A7D2230D77437", _
                "5054D6875313DB3F", _
                "6B9A70906A969C09", _
                "D3F04F092293FAFD", _
                "C7A1C38602F3EB4C", _
                "C4A575BE60AF2A5A", _
                "EA99498D6A0A4CBB", _
                "59BC9C98FC8194B0", _
                "28F6E4A26F7B75C6", _
                "6E4BCB60069F5121", _
                "F1A07CB78B891053", _
                "8F51963F309B46EF", _
                "24A19CFE4F9A3B19", _
                "73DC020366A39E01", _
                "3AA0838B0F2D4414", _
                "C2230212438A92E2", _
                "709B4EEC6EAA04D9", _
                "00B4429EEA11B9FC", _
                "4486C3A24B5749AB", _
                "DD89F893D9834C8D", _
                "3AEEE3E3AD5313A7", _
                "F28AED8FB34F011A", _
                "6E1A482AC56400A9", _
                "866696236383F990", _
                "C06638691A26DBC6", _
                "0C11AA932AFC5A4D", _
                "232991DAC929C5C5", _
                "485E095D3BA67356", _
                "0227BF3A86B0AE1C", _
                "31B5604A5D7331E9", _
                "ADF0460CC1BEE236", _
                "7CF1C887691469A9", _
                "C35778F7B52E5AEC", _
                "0095219BE529C3DD", _
                "D5ADDB30513A83E0", _
                "C833ABA3AABAF484", _
                "946C57D501741A52", _
                "60EBF8EB6FA97353", _
                "40C5BDCDD870607C", _
                "796CB6DCE7AE4C58", _
                "5E9DE8AA540B3DF1", _
                "323722F49865836A", _
                "E512AE973235EA91", _
                "F8D8F3014B9059F6", _
                "817B30F31DD9ECCE", _
                "B1DB678B823DAF8D", _
                "F1E40655BDD28694", _
                "6A3CF5F75421E8E8", _
                "9172F440B9C67D65", _
                "6FDA027A2E6FB86C", _
                "8DF5A4D3A1C76F77", _
                "28F1474C3B82A090", _
                "14BD165711A8C613", _
                "4C6C5E1244EB42F5", _
                "B7E7705F4D3C4AB1", _
                "CF56F4B25974DE7A", _
                "6813E9D2DE11657D", _
                "E96D96712990758B", _
                "CA54EFEEDBB5167E", _
                "4ED34B3015E91A09", _
                "77C3B561B704305A", _
                "9B8F8DC4381E10A5", _
                "66E1DFDB8FE43F58", _
                "4C3831BF804B209D", _
                "C662262219701DD3", _
                "F8B162138B6A6A22", _
                "642E05E9E8110C34", _
                "8AEC4BE4259E540B", _
                "21C0578F44F0EBB3", _
                "D61E00D3F9D7DF3C", _
                "3B3DDFF95AEFB512", _
                "4D69C9EEAE91AAFD", _
                "3B83B050B973424D", _
                "A06E5AB7725C3FC2", _
                "89E5938D00B1CD0B", _
                "C0BA1B61EE2F69D8", _
                "633BFBE6F2E2884A", _
                "0B9961EF00154805", _
                "12783FB63A9B1787", _
                "24FD01565450CE64", _
                "EEAFADB9835E386F", _
                "6BE3EE2A4047C7FC", _
                "0AAD60C23340DDA9", _
                "EA4E5773054E34C1", _
                "F3D88BBD37643493", _
                "8766951FF630916F", _
                "E7148D96EA87E3D4", _
                "7A9439A8DD560983", _
                "011EE9A3D89CBFDF", _
                "BF16696BBDD6C8DE", _
                "319072CF6907749E", _
                "AD03670B635A4603", _
                "47C533873B0B7A68", _
                "C6F46908378AAFCD", _
                "9B1F786BC6D82A4F", _
                "CFA228493E752550", _
                "E97335DE46A10D49", _
                "47A1BBDCCD90230C", _
                "55716D982D75B5EA", _
                "7FFCF7468343E033", _
                "4519E64F4B3B33CC", _
                "0AEB5B2222874A51", _
                "E045DEE78EEB3BD4", _
                "E96DA28349F2BB3B", _
                "C00FC568B2C489B9", _
                "DDFCC6C3B6DDF6C6", _
                "8BB887EA88307BD4", _
                "F15CD0591D58F504", _
                "7684CEEC946868A1", _
                "AD298BC1E134BB2C", _
                "529437E1787FD570", _
                "BFD87D40F41FAC81", _
                "483F7894BD6BE5FC", _
                "B467D5E18157F80C", _
                "A5E0AA9EF1D317A3", _
                "79AED42CD8B45BC7", _
                "3DEB14CFAE5C100E", _
                "0D86EFDDCAD75263", _
                "D1776CEB25C36485", _
                "4684B3D800CBEBC2", _
                "2547DD010FA4D189", _
                "DD84C8BF43CFCE40", _
                "E9F1DF9A96D51CD8", _
                "1B766176F30E66CE", _
                "78C10C6433A881EA", _
                "066D02E33DA863C1", _
                "5A4C1E38149262CA", _
                "D06F28012BF7510E", _
                "A49161FEC678BD0A", _
                "CB615BEF31F577EE", _
                "0F13DE4F96AFF32B", _
                "8941631D86F57131", _
                "F6361238AF5CA69E", _
                "41BDC91D3AE8905A", _
                "9EE82981979B1C27", _
                "29F7EEBD52752F61", _
                "E54A5848D84A5598", _
                "E032258AED1DF9F0", _
                "FE22172849FDB900", _
                "F72B557069DA5DB1", _
                "541217905422D86B", _
                "FAADCBC3416938FE", _
                "F927BB9F9F8DBDE6", _
                "CB87332BABAE3D16", _
                "5BE12C0D4FB811EC", _
                "3E8443104789B28F", _
                "3A37E07CEECFE61D", _
                "C5EC716CDA320682", _
                "17C71AD39CDD380B", _
                "88F225961E6BAEE3", _
                "EF2572DEEFA996A8", _
                "7DD3E79414A534F0", _
                "7064DDDEEA591E44", _
                "3460176C61B87688", _
                "F153B4DFD360E6C0", _
                "A46AA1F380E3A0B2", _
                "D3313FFF7DC20A5E", _
                "05322915BDB22971", _
                "F497C73D67E53523", _
                "9CDB331401CB4DDE", _
                "22D237B125B85BE2", _
                "40078ADAFE823D4B", _
                "51F0433CDBA2F058", _
                "129736632BE13066", _
                "EBAD8688C2D2C806", _
                "476FD069D0674967", _
                "1E97785AA9FD5A1B", _
                "56F99A270E32457F", _
                "459F09A2A98DEC55", _
                "1CB9ADECC5DC4162", _
                "F3FF00D0DD273BAD", _
                "A49413816B10FB64", _
                "A2A581F320FD68B9", _
                "26B538FD502CFE74", _
                "ECB83DDFF22C0C03", _
                "EA6AF3791E07C75A", _
                "3A3C3127CB0FE40A", _
                "B1F044F83DF1FF19", _
                "68A039823740686F", _
                "F84B6EDEFA322687", _
                "04A4C83DC9FC2DD7", _
                "98F02F436BE7BBC1", _
                "94CA3499334046BA", _
                "9D13DFAC7B6ED001", _
                "F34C1AC419E38DA9", _
                "FC9BEA35B368D5CF", _
                "2B10139C99179EC7", _
                "C3E2EE173A0F033D", _
                "BAF8E119D1E25EE8", _
                "D4EAF15DDBBAD855", _
                "376E2EE96380BE98", _
                "6A72EBBC998F673E", _
                "83F5D62D9D7BE1F8", _
                "A4298C95F96948C6", _
                "E4750D15A860BE4D", _
                "00BAC44BD4DB0D77", _
                "BDC211C2E5F5A7BA", _
                "5E7DAE0F0680B60B", _
                "719CD311B0276F9A", _
                "7C844DAF1EB094B5", _
                "727CDFD90A59DD19", _
                "F35C65476B7B9AF6", _
                "42E0824636D657DD", _
                "9E73025F3EBB1149", _
                "EC43EAC37E433091", _
                "FA782F9ECE7687A8", _
                "6189654718429F7A", _
                "4D21A37234098FFD", _
                "4908256552E40105", _
                "72F2657EDFF9942F", _
                "A4358CADC7DADC21", _
                "BDA0D27C0791B157", _
                "478699FC4488316F", _
                "F2077A60E749F7D1", _
                "74F150EE9072037E", _
                "8D3802F5FCD993F5", _
                "52E70D410A74F9A5", _
                "34A9147263D7F08F", _
                "E07FFB6950A537D2", _
                "49AFEFBF0916FF2D", _
                "CB817FEB66BE65DE", _
                "AF836035FEEC6379", _
                "5946613B0221C11D", _
                "0DEA75A3C23A45BF", _
                "F4BFBA7AA2AEF09A", _
                "B0FB6FAA13ACD385", _
                "46530A9C1961B931", _
                "F66A58158DEA8D5B", _
                "052AF319628F8B5A", _
                "C57C2428CF7169AA", _
                "E598EDEFE4C8A898", _
                "762A259BC4A0A7B7", _
                "C58ACAACA84D9813", _
                "152843EFB9D69121", _
                "FF7823D8DF3C77BD", _
                "FDFAF0DBC74EAD5E", _
                "30B5BBCC502C3011", _
                "C912962673DE7098", _
                "DA4EA227CD5A3FCD", _
                "FBB50F32440D9657", _
                "25284F37248B388D", _
                "BB35CE1BC91DEF14", _
                "A92B5A26D6D0C07E", _
                "B63866D63AFF4E6B", _
                "0D66E76E0F90557B", _
                "CD4465D299C11F7B", _
                "E9E98B2BFB85DD84", _
                "ED8EBEAEE6773428", _
                "5B1B353BFE731C72", _
                "47A806BF8BBD8D22", _
                "ABE05F942638D31E", _
                "BE79B017619A4D19", _
                "8D30158C545C1ED2", _
                "248A6165019DDB84", _
                "59298D731A4A7D04", _
                "647005E903F9CEFE", _
                "CDD035E9E6D02224", _
                "008A58F969AB43A9", _
                "37B3F894AF69B33B", _
                "24D8537B55B57367", _
                "F54500FC033B9C85", _
                "B417929315F595D6", _
                "8A2172B1F1AA6713", _
                "E8426FFFEA458945", _
                "878A3315F079D4B9", _
                "3CC629DB3B0672E4", _
                "BC9B8360FB1C9E9F", _
                "836F27FCEF226588", _
                "F2F63C28838FFF73", _
                "6C07DA980550D65C", _
                "D2BCF5FFEC45A5DF", _
                "F23C533A49EBDDD6", _
                "BBBFF83BA3022063", _
                "C0F75D22219A53ED", _
                "703453583B3A5F3C", _
                "D2E6029654B56A0E", _
                "E4F4A6071710C9BB", _
                "5A751DC059B87BD5", _
                "281445ABADAC286D", _
                "FF138E988B9B6961", _
                "EE69D0728AB5215A", _
                "0D4302CC7187B509", _
                "7ABB256E2E3CDF7D", _
                "4E53932A18D27D62", _
                "380F26306587CAEA", _
                "28CCECC59FBEBFFF", _
                "4B6C5A27E4E08E38", _
                "4B271CD57CCD89ED", _
                "3F52E70A0A644881", _
                "3DE021D3287B003F", _
                "A988F2D4BA6928C4", _
                "9FA0362DA56FBEC2", _
                "091CDAE72D8121F7", _
                "644D4E04727D3AC4", _
                "5D35A5650A4CC0E5", _
                "E120DAE1EDD66ABA", _
                "94CC7132160A4E61", _
                "908EAED1519561E8", _
                "C79E90E8BA6CDCF4", _
                "A5393C4B8E40EBB8", _
                "F344BF1A06808E1F", _
                "E5A25A60B533F096", _
                "3C5442CE1B06494A", _
                "83B5C95D83C3E935", _
                "EE82A2BBFCFBC380", _
                "9F6B4F869C43FA1E", _
                "C8A122909D98CB1E", _
                "1684934C2EB15D53", _
                "B5C3F293FD8486C7", _
                "CD449D4C43D0C5DF", _
                "E05D89DD2ED10FBC", _
                "0657629E62D9F0A7", _
                "9B14A4A2C97095DE", _
                "31DC1A8CCB59D915", _
                "7C0B7DFFC57EDF88", _
                "9F0E39FDE772A853", _
                "CC5033AA39598A4F", _
                "8A45FC61900E5513", _
                "BD05E3419F9E4125", _
                "78CCFB23237E585C", _
                "A74C005530B43A31", _
                "FFFD1562273008F9", _
                "9AEFA576EB17BB44", _
                "C0B4B19B6108EF2C", _
                "134EA52D791FDE32", _
                "9BC5F57E05C651F2", _
                "083734A007EB1EAC", _
                "E412E2E4117340CE", _
                "930C8389A3EA49F2", _
                "5977449DD8545E03", _
                "13BDEB7FDD19F408", _
                "DBA9B1265ABDA6E0" _
             })

    ''' <summary>
    ''' Empties all four boxes whenever the form loads, so text set in the designer or left from an
    ''' earlier use never appears. The user always starts from blank input, and an untouched form
    ''' submits an empty string that KeyCheck rejects.
    ''' </summary>
    Private Sub frmLicenseKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'テキストボックスクリア
        txtBox1.Text = ""
        txtBox2.Text = ""
        txtBox3.Text = ""
        txtBox4.Text = ""

    End Sub

    ''' <summary>
    ''' Returns True if key equals any list entry, otherwise False. The caller passes the trimmed,
    ''' joined box text, so the text must match an entry exactly. A 15- or 17-character string, or
    ''' one with a separator inside, can never match.
    ''' </summary>
    Public Function KeyCheck(ByVal key As String) As Boolean

        ' Declared outside the loop in the older VB style. It is not read after the loop ends.
        Dim i As Integer

        ' Linear scan from the first entry to the last. A rejected key always costs
        ' LICENSE_KEY_MAX comparisons; an accepted one stops at its position.
        For i = 0 To LICENSE_KEY_MAX - 1
            ' VB's = on strings follows the file's Option Compare setting, which is Binary unless
            ' changed. Under Binary a lowercase version of a listed key does not match. VB's =
            ' also treats Nothing as equal to "", but no entry is empty, so either returns False.
            If LICENSE_KEY(i) = key Then
                ' Returns at the first match. A key listed twice would still give the same result.
                Return True
            End If
        Next i

        ' Reached only after every entry has been compared without a match. That includes empty
        ' input, input of the wrong length and any string not in the list.
        Return False

    End Function

    ''' <summary>
    ''' Returns the VolumeSerialNumber that WMI reports for logical disk C:, as text, or Nothing if
    ''' no property of that name appears. The drive is fixed in the code, not taken from where the
    ''' program runs. Nothing here catches exceptions, so a WMI failure propagates to
    ''' btmRegister_Click, which does not catch it either. The failure then happens before
    ''' My.Settings.Save, and nothing is saved.
    ''' </summary>
    Public Function GetHddLabel() As String

        ' The doubled quotes in the VB literal become single quotes in the WMI object path. The
        ' resulting key is Win32_LogicalDisk.DeviceID="C:", which selects one instance of the
        ' Win32_LogicalDisk class.
        Dim disk As New ManagementObject("Win32_LogicalDisk.DeviceID=""C:""")

        ' Declared outside the For Each so the loop variable uses the older VB form. It is not
        ' used after the loop.
        Dim prop As PropertyData
        ' Walks the whole property set and picks the wanted property by name. This is instead of
        ' indexing the object with the name, which would throw if the property were absent. Here
        ' an absent property falls through to return Nothing.
        For Each prop In disk.Properties
            ' Exact, case-sensitive name match under the default binary comparison, so the text
            ' must match how WMI spells the property.
            If prop.Name = "VolumeSerialNumber" Then
                ' Value is an Object; ToString gives its text form. That text is what
                ' btmRegister_Click stores under the setting named Label.
                Return prop.Value.ToString()
            End If
        Next prop

        ' Reached only when no property has the searched name. The caller then writes Nothing to
        ' the Label setting.
        Return Nothing

    End Function

    ''' <summary>
    ''' Registration handler. It runs KeyCheck once on the joined text and takes one of two paths.
    ''' On success it updates frmMain's config and My.Settings, saves, confirms, closes this form
    ''' and starts frmMain's sequence, in that order. On failure it only shows an error and leaves
    ''' the form open.
    ''' </summary>
    Private Sub btmRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmRegister.Click

        ' Each box is trimmed before joining. For example, "716A", "780B", "94D5" and "2CE2" give
        ' "715A89C8C65C4D06". Trim removes white space only at the ends of each box, so a space or
        ' hyphen inside a box stays in the key and the key will not match. Only the joined string
        ' is checked. A full key typed into the first box with the others left empty therefore
        ' also matches, as does a key split across the boxes at other points.
        Dim strLicenseKey As String = txtBox1.Text.Trim & txtBox2.Text.Trim & txtBox3.Text.Trim & txtBox4.Text.Trim
        ' A new ConfigParam, a type nested in frmMain, is created on every click. It is only used
        ' on the success path. frmMain here is the VB default form instance, so the calls below
        ' act on the same main form the rest of the program reaches through that name.
        Dim config As New frmMain.ConfigParam

        ' The same joined string that is checked is the one stored in both the config and the
        ' settings below. What is saved is always exactly what passed the check.
        If KeyCheck(strLicenseKey) Then

            ' GetConfig receives the config before the key field is assigned. Anything it places
            ' in that field is replaced on the next line, and the other fields reach SetConfig as
            ' GetConfig left them.
            frmMain.GetConfig(config)
            ' Only the key field of the config is changed here. The serial number and timestamp go
            ' only into My.Settings, not into the config.
            config.strLicenseKey = strLicenseKey

            'ライセンスキーを登録する
            My.Settings.Item("LicenseKey") = strLicenseKey

            'HDDラベルを登録する
            My.Settings.Item("Label") = GetHddLabel()

            'ビルド時刻を登録する
            My.Settings.Item("Build") = System.DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")

            ' Hands the updated config back to frmMain after the three setting assignments above.
            ' Those assignments are still in memory only and are written by Save on the next step.
            ' If the WMI query in GetHddLabel throws, this line and Save are not reached, so a
            ' failure there leaves both the main form's config and the saved settings unchanged.
            frmMain.SetConfig(config)

            'ファイルに書き込む
            My.Settings.Save()

            '登録した旨のメッセージを出す
            MessageBox.Show("ライセンスキーを確認しました。" & vbCrLf & "ご登録ありがとうございました。", _
                            Me.GetType().Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)

            '画面を閉じる
            Me.Close()

            'シーケンス開始
            frmMain.InitializeSequence()

        Else

            ' The form stays open and the boxes keep their text, so the user can correct one box
            ' and click again. No settings, config or main-form state is touched on this path. The
            ' title comes from the assembly name, as in the success message.
            MessageBox.Show("ライセンスキーが正しくありません。", _
                            Me.GetType().Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Stop)

        End If

    End Sub

End Class
