<%@ Page Language="C#" %>
<!DOCTYPE html>
<html>
<head><title>Error</title></head>
<body><p>The requested record could not be found.</p></body>
</html>
