#|
$JSON
{"YaVersion":"71","Source":"Form","Properties":{"$Name":"Screen2","$Type":"Form","$Version":"10","Uuid":"0","Title":"Screen2","$Components":[{"$Name":"Image1","$Type":"Image","$Version":"1","Uuid":"303"}]}}
|#
