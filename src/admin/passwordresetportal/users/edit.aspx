                            </div>
                        </fieldset>
                        <br />
                    </div>

                    <div id="RADIUSSettings" runat="server" style="display: block;">
                        <fieldset style="width: 980px; height: 100%;">
                        <legend>RADIUS Username</legend>
                            <div style="padding: 10px;">
                                Please specify the user's RADIUS Username value below.
                                <br /><br />
							    <strong>RADIUS Username:</strong>&nbsp;
                                    <asp:TextBox ID="RADIUSUserName" Width="200px" runat="server" Text="" MaxLength="100"></asp:TextBox>
                            </div>
                        </fieldset>
                        <br />
                    </div>

                     <div id="SecurIDSettings" runat="server" style="display: block;">
                        <fieldset style="width: 980px; height: 100%;">
                        <legend>SecurID User ID</legend>
                            <div style="padding: 10px;">
                                Please specify the user's SecurID User ID value below.
                                <br /><br />
							    <strong>SecurID User ID:</strong>&nbsp;
                                    <asp:TextBox ID="SecurIDUserID" Visible="true" Width="200px" runat="server" Text="" MaxLength="100"></asp:TextBox>
                            </div>
                        </fieldset>
                        <br />
                    </div>

                    <div id="AuthAnvilSettings" runat="server" style="display: block;">
                        <fieldset style="width: 980px; height: 100%;">
                        <legend>AuthAnvil Username</legend>
                            <div style="padding: 10px;">
                                Please specify the user's Auth Anvil Username value below.
                                <br /><br />
							    <strong>AuthAnvil Username:</strong>&nbsp;
                                    <asp:TextBox ID="AuthAnvilUsername" Visible="true" Width="200px" runat="server" Text="" MaxLength="100"></asp:TextBox>
                            </div>
                        </fieldset>
                        <br />
                    </div>

                    <div id="DuoSecuritySettings" runat="server" style="display: block;">
                        <fieldset style="width: 980px; height: 100%;">
                        <legend>Duo Security Username</legend>
                            <div style="padding: 10px;">
                                Please specify your Duo Security Username value below.
                                <br /><br />
							    <strong>Duo Username:</strong>&nbsp;
                                    <asp:TextBox ID="DuoUsername" Visible="true" Width="200px" runat="server" MaxLength="100" Text=""></asp:TextBox>
                            </div>
                        </fieldset>
                        <br />
                    </div>

                    <div id="SafeNetSettings" runat="server" style="display: block;">
                        <fieldset style="width: 980px; height: 100%;">
                        <legend>SafeNet Username</legend>
                            <div style="padding: 10px;">
                                Please specify your SafeNet Username value below.
                                <br /><br />
							    <strong>SafeNet Username:</strong>&nbsp;
                                    <asp:TextBox ID="SafeNetUserName" Visible="true" Width="200px" runat="server" MaxLength="100" Text=""></asp:TextBox>
                            </div>
                        </fieldset>
                        <br />
                    </div>

                    <div id="EmailTempPinCodeSettings" runat="server" style="display: block;">
                        <fieldset style="width: 980px; height: 100%;">
                        <legend>Email Temporary Pin Code</legend>
                            <div style="padding: 10px;">
                                Please specify The email address of where the user would like the temporary Pin Code emailed to.
                                <br /><br />
                                <strong>Email Address:</strong>&nbsp;
                                <asp:TextBox ID="TempPinCodeEmailAddress" Visible="true" Width="280px" runat="server" Text=""></asp:TextBox>
                            </div>
                        </fieldset>
                        <br />
                    </div>                   

                    </div>
                </telerik:RadPageView>
                <!-- End of Verification Methods Tab -->
                              
                  <!-- Beginning of Account Lockout Monitoring Tab -->
                <telerik:RadPageView ID="RadPageView1" runat="server">
                    <div style="padding: 15px;">
                        Below is auditing data related to failed Domain logon attempts, or account lockout events, for the user's Active Directory Account.<br /><br />
                        <table cellpadding="0" cellspacing="0" border="0">
                            <tr>
                                <td><asp:LinkButton ID="QueryEventLogsButton" CssClass="stLink2" OnClientClick="startQuerying(); return false;" runat="server">Query Event Logs Now</asp:LinkButton></td>
                                <td style="width: 22px;">
