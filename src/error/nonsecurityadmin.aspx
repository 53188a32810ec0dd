<%@ Page Language="C#" %>
<!DOCTYPE html>
<html>
<head><title>Error</title></head>
<body><p>You do not hold the security administrator role needed to open this page.</p></body>
</html>
