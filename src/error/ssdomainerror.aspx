<%@ Page Language="C#" %>
<!DOCTYPE html>
<html>
<head><title>Error</title></head>
<body><p>The privileged account of this user's domain could not sign in to Active Directory.</p></body>
</html>
