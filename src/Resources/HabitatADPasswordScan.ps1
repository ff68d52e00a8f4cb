# Lists the accounts under @LDAPRoot@ whose passwords expire, as ('%clientid%','UPN','Name',DaysLeft) rows.
$maxAge = (Get-ADDefaultDomainPasswordPolicy).MaxPasswordAge.Days
$users = Get-ADUser -SearchBase "@LDAPRoot@" -Filter {Enabled -eq $true -and PasswordNeverExpires -eq $false} -Properties PasswordLastSet
$rows = foreach ($u in $users) {
    $left = $maxAge - ((Get-Date) - $u.PasswordLastSet).Days
    "('%clientid%','$($u.UserPrincipalName -replace "'", "''")','$($u.Name -replace "'", "''")',$left)"
}
$rows -join ','
