# Lists the backup versions and the shadow storage of each volume of this computer.
wbadmin get versions
vssadmin list shadowstorage
